<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoopStatusUC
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
        Me.components = New System.ComponentModel.Container()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblIout = New System.Windows.Forms.Label()
        Me.lblVout = New System.Windows.Forms.Label()
        Me.lblVin = New System.Windows.Forms.Label()
        Me.lblVcc = New System.Windows.Forms.Label()
        Me.lblTemp = New System.Windows.Forms.Label()
        Me.lblIin = New System.Windows.Forms.Label()
        Me.btnPower = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.DarkGray
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(5, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(130, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Loop 1"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIout
        '
        Me.lblIout.BackColor = System.Drawing.Color.Transparent
        Me.lblIout.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIout.Location = New System.Drawing.Point(74, 73)
        Me.lblIout.Name = "lblIout"
        Me.lblIout.Size = New System.Drawing.Size(58, 18)
        Me.lblIout.TabIndex = 1
        Me.lblIout.Text = "-.- A"
        Me.lblIout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVout
        '
        Me.lblVout.BackColor = System.Drawing.Color.Transparent
        Me.lblVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVout.Location = New System.Drawing.Point(74, 43)
        Me.lblVout.Name = "lblVout"
        Me.lblVout.Size = New System.Drawing.Size(58, 18)
        Me.lblVout.TabIndex = 2
        Me.lblVout.Text = "-.--- V"
        Me.lblVout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblVin
        '
        Me.lblVin.BackColor = System.Drawing.Color.Transparent
        Me.lblVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVin.Location = New System.Drawing.Point(8, 41)
        Me.lblVin.Name = "lblVin"
        Me.lblVin.Size = New System.Drawing.Size(39, 20)
        Me.lblVin.TabIndex = 3
        Me.lblVin.Text = "--.- V"
        Me.lblVin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVcc
        '
        Me.lblVcc.BackColor = System.Drawing.Color.Transparent
        Me.lblVcc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVcc.Location = New System.Drawing.Point(10, 103)
        Me.lblVcc.Name = "lblVcc"
        Me.lblVcc.Size = New System.Drawing.Size(35, 18)
        Me.lblVcc.TabIndex = 4
        Me.lblVcc.Text = "-.-V"
        Me.lblVcc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTemp
        '
        Me.lblTemp.BackColor = System.Drawing.Color.Transparent
        Me.lblTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemp.Location = New System.Drawing.Point(95, 103)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(36, 18)
        Me.lblTemp.TabIndex = 5
        Me.lblTemp.Text = "0 C"
        Me.lblTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIin
        '
        Me.lblIin.BackColor = System.Drawing.Color.Transparent
        Me.lblIin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIin.Location = New System.Drawing.Point(10, 74)
        Me.lblIin.Name = "lblIin"
        Me.lblIin.Size = New System.Drawing.Size(35, 18)
        Me.lblIin.TabIndex = 6
        Me.lblIin.Text = "-.-A"
        Me.lblIin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPower
        '
        Me.btnPower.BackColor = System.Drawing.Color.Transparent
        Me.btnPower.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPower.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnPower.FlatAppearance.BorderSize = 0
        Me.btnPower.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnPower.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnPower.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPower.Location = New System.Drawing.Point(58, 102)
        Me.btnPower.Name = "btnPower"
        Me.btnPower.Size = New System.Drawing.Size(24, 24)
        Me.btnPower.TabIndex = 7
        Me.btnPower.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Yellow
        Me.ToolTip1.OwnerDraw = True
        '
        'LoopStatusUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.BackgroundImage = Global.TahoeGUI.My.Resources.Resources.LoopStatus
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Controls.Add(Me.btnPower)
        Me.Controls.Add(Me.lblIin)
        Me.Controls.Add(Me.lblTemp)
        Me.Controls.Add(Me.lblVcc)
        Me.Controls.Add(Me.lblVin)
        Me.Controls.Add(Me.lblVout)
        Me.Controls.Add(Me.lblIout)
        Me.Controls.Add(Me.lblTitle)
        Me.DoubleBuffered = True
        Me.Name = "LoopStatusUC"
        Me.Size = New System.Drawing.Size(140, 130)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblIout As System.Windows.Forms.Label
    Friend WithEvents lblVout As System.Windows.Forms.Label
    Friend WithEvents lblVin As System.Windows.Forms.Label
    Friend WithEvents lblVcc As System.Windows.Forms.Label
    Friend WithEvents lblTemp As System.Windows.Forms.Label
    Friend WithEvents lblIin As System.Windows.Forms.Label
    Friend WithEvents btnPower As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
