<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SequoiaMfrSpecific10UC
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudIoutAlertThresh = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBUnit = New System.Windows.Forms.Label()
        Me.nudIoutAcqWindow = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAUnit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkImaxEventEnable = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.radMask = New System.Windows.Forms.RadioButton()
        Me.radUnmask = New System.Windows.Forms.RadioButton()
        CType(Me.nudIoutAlertThresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIoutAcqWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(108, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Loop A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudIoutAlertThresh
        '
        Me.nudIoutAlertThresh.Location = New System.Drawing.Point(115, 105)
        Me.nudIoutAlertThresh.Maximum = New Decimal(New Integer() {1023, 0, 0, 0})
        Me.nudIoutAlertThresh.Name = "nudIoutAlertThresh"
        Me.nudIoutAlertThresh.Size = New System.Drawing.Size(53, 20)
        Me.nudIoutAlertThresh.TabIndex = 9
        Me.nudIoutAlertThresh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBUnit
        '
        Me.lblLoopBUnit.AutoSize = True
        Me.lblLoopBUnit.Location = New System.Drawing.Point(170, 108)
        Me.lblLoopBUnit.Name = "lblLoopBUnit"
        Me.lblLoopBUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBUnit.TabIndex = 8
        Me.lblLoopBUnit.Text = "A"
        Me.lblLoopBUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudIoutAcqWindow
        '
        Me.nudIoutAcqWindow.Location = New System.Drawing.Point(117, 56)
        Me.nudIoutAcqWindow.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudIoutAcqWindow.Name = "nudIoutAcqWindow"
        Me.nudIoutAcqWindow.Size = New System.Drawing.Size(51, 20)
        Me.nudIoutAcqWindow.TabIndex = 7
        Me.nudIoutAcqWindow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAUnit
        '
        Me.lblLoopAUnit.AutoSize = True
        Me.lblLoopAUnit.Location = New System.Drawing.Point(26, 59)
        Me.lblLoopAUnit.Name = "lblLoopAUnit"
        Me.lblLoopAUnit.Size = New System.Drawing.Size(89, 13)
        Me.lblLoopAUnit.TabIndex = 6
        Me.lblLoopAUnit.Text = "Iout Acq Window"
        Me.lblLoopAUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Iout Alert Thresh"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkImaxEventEnable
        '
        Me.chkImaxEventEnable.AutoSize = True
        Me.chkImaxEventEnable.Location = New System.Drawing.Point(117, 36)
        Me.chkImaxEventEnable.Name = "chkImaxEventEnable"
        Me.chkImaxEventEnable.Size = New System.Drawing.Size(115, 17)
        Me.chkImaxEventEnable.TabIndex = 13
        Me.chkImaxEventEnable.Text = "Imax Event Enable"
        Me.chkImaxEventEnable.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(36, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Iout Alert Mask"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radMask
        '
        Me.radMask.AutoSize = True
        Me.radMask.Location = New System.Drawing.Point(117, 81)
        Me.radMask.Name = "radMask"
        Me.radMask.Size = New System.Drawing.Size(51, 17)
        Me.radMask.TabIndex = 16
        Me.radMask.Text = "Mask"
        Me.radMask.UseVisualStyleBackColor = True
        '
        'radUnmask
        '
        Me.radUnmask.AutoSize = True
        Me.radUnmask.Checked = True
        Me.radUnmask.Location = New System.Drawing.Point(173, 81)
        Me.radUnmask.Name = "radUnmask"
        Me.radUnmask.Size = New System.Drawing.Size(64, 17)
        Me.radUnmask.TabIndex = 17
        Me.radUnmask.TabStop = True
        Me.radUnmask.Text = "Unmask"
        Me.radUnmask.UseVisualStyleBackColor = True
        '
        'MfrSpecific10UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.radUnmask)
        Me.Controls.Add(Me.radMask)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkImaxEventEnable)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudIoutAlertThresh)
        Me.Controls.Add(Me.lblLoopBUnit)
        Me.Controls.Add(Me.nudIoutAcqWindow)
        Me.Controls.Add(Me.lblLoopAUnit)
        Me.Name = "MfrSpecific10UC"
        Me.Size = New System.Drawing.Size(263, 141)
        CType(Me.nudIoutAlertThresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIoutAcqWindow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudIoutAlertThresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBUnit As System.Windows.Forms.Label
    Friend WithEvents nudIoutAcqWindow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAUnit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkImaxEventEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radMask As System.Windows.Forms.RadioButton
    Friend WithEvents radUnmask As System.Windows.Forms.RadioButton

End Class
