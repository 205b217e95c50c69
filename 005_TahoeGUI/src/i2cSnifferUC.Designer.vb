<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class i2cSnifferUC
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
        Me.btnSaveCapture = New System.Windows.Forms.Button()
        Me.lvwSniffer = New System.Windows.Forms.ListView()
        Me.SnifferNo = New System.Windows.Forms.ColumnHeader()
        Me.SnifferAddress = New System.Windows.Forms.ColumnHeader()
        Me.SnifferData = New System.Windows.Forms.ColumnHeader()
        Me.SnifferStop = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtSnifferByte1 = New System.Windows.Forms.TextBox()
        Me.txtSnifferAddress = New System.Windows.Forms.TextBox()
        Me.chkSnifferByte3 = New System.Windows.Forms.CheckBox()
        Me.txtSnifferByte3 = New System.Windows.Forms.TextBox()
        Me.chkSnifferByte2 = New System.Windows.Forms.CheckBox()
        Me.chkSnifferByte1 = New System.Windows.Forms.CheckBox()
        Me.txtSnifferByte2 = New System.Windows.Forms.TextBox()
        Me.chkSnifferAddress = New System.Windows.Forms.CheckBox()
        Me.btnSnifferRun = New System.Windows.Forms.Button()
        Me.lblSnifferState = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTriggerPos = New System.Windows.Forms.Label()
        Me.trkTriggerPos = New System.Windows.Forms.TrackBar()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.trkTriggerPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSaveCapture
        '
        Me.btnSaveCapture.BackColor = System.Drawing.Color.White
        Me.btnSaveCapture.Location = New System.Drawing.Point(9, 332)
        Me.btnSaveCapture.Name = "btnSaveCapture"
        Me.btnSaveCapture.Size = New System.Drawing.Size(177, 34)
        Me.btnSaveCapture.TabIndex = 801
        Me.btnSaveCapture.Text = "Save Captured Data"
        Me.btnSaveCapture.UseVisualStyleBackColor = False
        '
        'lvwSniffer
        '
        Me.lvwSniffer.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SnifferNo, Me.SnifferAddress, Me.SnifferData, Me.SnifferStop})
        Me.lvwSniffer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwSniffer.FullRowSelect = True
        Me.lvwSniffer.GridLines = True
        Me.lvwSniffer.HideSelection = False
        Me.lvwSniffer.Location = New System.Drawing.Point(192, 3)
        Me.lvwSniffer.MultiSelect = False
        Me.lvwSniffer.Name = "lvwSniffer"
        Me.lvwSniffer.Size = New System.Drawing.Size(314, 415)
        Me.lvwSniffer.TabIndex = 796
        Me.lvwSniffer.UseCompatibleStateImageBehavior = False
        Me.lvwSniffer.View = System.Windows.Forms.View.Details
        '
        'SnifferNo
        '
        Me.SnifferNo.Text = "No."
        Me.SnifferNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SnifferNo.Width = 44
        '
        'SnifferAddress
        '
        Me.SnifferAddress.Text = "Address"
        Me.SnifferAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SnifferAddress.Width = 80
        '
        'SnifferData
        '
        Me.SnifferData.Text = "Data"
        Me.SnifferData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SnifferData.Width = 120
        '
        'SnifferStop
        '
        Me.SnifferStop.Text = "Stop"
        Me.SnifferStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SnifferStop.Width = 40
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.txtSnifferByte1)
        Me.GroupBox1.Controls.Add(Me.txtSnifferAddress)
        Me.GroupBox1.Controls.Add(Me.chkSnifferByte3)
        Me.GroupBox1.Controls.Add(Me.txtSnifferByte3)
        Me.GroupBox1.Controls.Add(Me.chkSnifferByte2)
        Me.GroupBox1.Controls.Add(Me.chkSnifferByte1)
        Me.GroupBox1.Controls.Add(Me.txtSnifferByte2)
        Me.GroupBox1.Controls.Add(Me.chkSnifferAddress)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(177, 144)
        Me.GroupBox1.TabIndex = 795
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Trigger Pattern"
        '
        'txtSnifferByte1
        '
        Me.txtSnifferByte1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSnifferByte1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSnifferByte1.Location = New System.Drawing.Point(114, 48)
        Me.txtSnifferByte1.MaxLength = 2
        Me.txtSnifferByte1.Name = "txtSnifferByte1"
        Me.txtSnifferByte1.Size = New System.Drawing.Size(43, 22)
        Me.txtSnifferByte1.TabIndex = 768
        Me.txtSnifferByte1.Text = "00"
        Me.txtSnifferByte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSnifferAddress
        '
        Me.txtSnifferAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSnifferAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSnifferAddress.Location = New System.Drawing.Point(114, 20)
        Me.txtSnifferAddress.MaxLength = 2
        Me.txtSnifferAddress.Name = "txtSnifferAddress"
        Me.txtSnifferAddress.Size = New System.Drawing.Size(43, 22)
        Me.txtSnifferAddress.TabIndex = 767
        Me.txtSnifferAddress.Text = "30"
        Me.txtSnifferAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSnifferByte3
        '
        Me.chkSnifferByte3.AutoSize = True
        Me.chkSnifferByte3.Location = New System.Drawing.Point(17, 108)
        Me.chkSnifferByte3.Name = "chkSnifferByte3"
        Me.chkSnifferByte3.Size = New System.Drawing.Size(56, 17)
        Me.chkSnifferByte3.TabIndex = 766
        Me.chkSnifferByte3.Text = "Byte 3"
        Me.chkSnifferByte3.UseVisualStyleBackColor = True
        '
        'txtSnifferByte3
        '
        Me.txtSnifferByte3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSnifferByte3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSnifferByte3.Location = New System.Drawing.Point(114, 104)
        Me.txtSnifferByte3.MaxLength = 2
        Me.txtSnifferByte3.Name = "txtSnifferByte3"
        Me.txtSnifferByte3.Size = New System.Drawing.Size(43, 22)
        Me.txtSnifferByte3.TabIndex = 765
        Me.txtSnifferByte3.Text = "00"
        Me.txtSnifferByte3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSnifferByte2
        '
        Me.chkSnifferByte2.AutoSize = True
        Me.chkSnifferByte2.Location = New System.Drawing.Point(17, 81)
        Me.chkSnifferByte2.Name = "chkSnifferByte2"
        Me.chkSnifferByte2.Size = New System.Drawing.Size(56, 17)
        Me.chkSnifferByte2.TabIndex = 761
        Me.chkSnifferByte2.Text = "Byte 2"
        Me.chkSnifferByte2.UseVisualStyleBackColor = True
        '
        'chkSnifferByte1
        '
        Me.chkSnifferByte1.AutoSize = True
        Me.chkSnifferByte1.Location = New System.Drawing.Point(17, 53)
        Me.chkSnifferByte1.Name = "chkSnifferByte1"
        Me.chkSnifferByte1.Size = New System.Drawing.Size(56, 17)
        Me.chkSnifferByte1.TabIndex = 760
        Me.chkSnifferByte1.Text = "Byte 1"
        Me.chkSnifferByte1.UseVisualStyleBackColor = True
        '
        'txtSnifferByte2
        '
        Me.txtSnifferByte2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSnifferByte2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSnifferByte2.Location = New System.Drawing.Point(114, 76)
        Me.txtSnifferByte2.MaxLength = 2
        Me.txtSnifferByte2.Name = "txtSnifferByte2"
        Me.txtSnifferByte2.Size = New System.Drawing.Size(43, 22)
        Me.txtSnifferByte2.TabIndex = 755
        Me.txtSnifferByte2.Text = "00"
        Me.txtSnifferByte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSnifferAddress
        '
        Me.chkSnifferAddress.AutoSize = True
        Me.chkSnifferAddress.Location = New System.Drawing.Point(17, 25)
        Me.chkSnifferAddress.Name = "chkSnifferAddress"
        Me.chkSnifferAddress.Size = New System.Drawing.Size(89, 17)
        Me.chkSnifferAddress.TabIndex = 618
        Me.chkSnifferAddress.Text = "Address+RW"
        Me.chkSnifferAddress.UseVisualStyleBackColor = True
        '
        'btnSnifferRun
        '
        Me.btnSnifferRun.BackColor = System.Drawing.Color.White
        Me.btnSnifferRun.Location = New System.Drawing.Point(9, 279)
        Me.btnSnifferRun.Name = "btnSnifferRun"
        Me.btnSnifferRun.Size = New System.Drawing.Size(177, 34)
        Me.btnSnifferRun.TabIndex = 794
        Me.btnSnifferRun.Text = "Run"
        Me.btnSnifferRun.UseVisualStyleBackColor = False
        '
        'lblSnifferState
        '
        Me.lblSnifferState.AutoSize = True
        Me.lblSnifferState.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSnifferState.ForeColor = System.Drawing.Color.Blue
        Me.lblSnifferState.Location = New System.Drawing.Point(25, 261)
        Me.lblSnifferState.Name = "lblSnifferState"
        Me.lblSnifferState.Size = New System.Drawing.Size(0, 15)
        Me.lblSnifferState.TabIndex = 802
        Me.lblSnifferState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(147, 32)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(39, 15)
        Me.Label45.TabIndex = 806
        Me.Label45.Text = "100%"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 15)
        Me.Label3.TabIndex = 805
        Me.Label3.Text = "0%"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTriggerPos
        '
        Me.lblTriggerPos.AutoSize = True
        Me.lblTriggerPos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTriggerPos.ForeColor = System.Drawing.Color.Black
        Me.lblTriggerPos.Location = New System.Drawing.Point(46, 31)
        Me.lblTriggerPos.Name = "lblTriggerPos"
        Me.lblTriggerPos.Size = New System.Drawing.Size(94, 15)
        Me.lblTriggerPos.TabIndex = 804
        Me.lblTriggerPos.Text = "Trigger Position"
        Me.lblTriggerPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trkTriggerPos
        '
        Me.trkTriggerPos.AutoSize = False
        Me.trkTriggerPos.BackColor = System.Drawing.Color.LightGray
        Me.trkTriggerPos.Location = New System.Drawing.Point(9, 50)
        Me.trkTriggerPos.Name = "trkTriggerPos"
        Me.trkTriggerPos.Size = New System.Drawing.Size(177, 25)
        Me.trkTriggerPos.TabIndex = 803
        Me.trkTriggerPos.Value = 5
        '
        'tmrStatus
        '
        Me.tmrStatus.Interval = 1
        '
        'i2cSnifferUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblTriggerPos)
        Me.Controls.Add(Me.trkTriggerPos)
        Me.Controls.Add(Me.lblSnifferState)
        Me.Controls.Add(Me.btnSaveCapture)
        Me.Controls.Add(Me.lvwSniffer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSnifferRun)
        Me.Name = "i2cSnifferUC"
        Me.Size = New System.Drawing.Size(512, 428)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.trkTriggerPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSaveCapture As System.Windows.Forms.Button
    Friend WithEvents lvwSniffer As System.Windows.Forms.ListView
    Friend WithEvents SnifferNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents SnifferAddress As System.Windows.Forms.ColumnHeader
    Friend WithEvents SnifferData As System.Windows.Forms.ColumnHeader
    Friend WithEvents SnifferStop As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSnifferByte1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSnifferAddress As System.Windows.Forms.TextBox
    Friend WithEvents chkSnifferByte3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSnifferByte3 As System.Windows.Forms.TextBox
    Friend WithEvents chkSnifferByte2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSnifferByte1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSnifferByte2 As System.Windows.Forms.TextBox
    Friend WithEvents chkSnifferAddress As System.Windows.Forms.CheckBox
    Friend WithEvents btnSnifferRun As System.Windows.Forms.Button
    Friend WithEvents lblSnifferState As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTriggerPos As System.Windows.Forms.Label
    Friend WithEvents trkTriggerPos As System.Windows.Forms.TrackBar
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
End Class
