<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SequoiaComparator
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
        Me.components = New System.ComponentModel.Container()
        Me.btnOpenMapView = New System.Windows.Forms.Button()
        Me.radShowDiff = New System.Windows.Forms.RadioButton()
        Me.radShowAll = New System.Windows.Forms.RadioButton()
        Me.txtDisplayName2 = New System.Windows.Forms.TextBox()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.txtDisplayName1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtConfigPath2 = New System.Windows.Forms.TextBox()
        Me.txtConfigPath1 = New System.Windows.Forms.TextBox()
        Me.lblPMBusConfigFile2 = New System.Windows.Forms.Label()
        Me.btnReadRegisters2 = New System.Windows.Forms.Button()
        Me.btnReadRegisters1 = New System.Windows.Forms.Button()
        Me.btnLoadConfig2 = New System.Windows.Forms.Button()
        Me.btnLoadConfig1 = New System.Windows.Forms.Button()
        Me.lblDeviceInfo = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnOpenMapView
        '
        Me.btnOpenMapView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenMapView.Location = New System.Drawing.Point(902, 600)
        Me.btnOpenMapView.Name = "btnOpenMapView"
        Me.btnOpenMapView.Size = New System.Drawing.Size(126, 23)
        Me.btnOpenMapView.TabIndex = 889
        Me.btnOpenMapView.Text = "Open Map View"
        Me.ToolTip1.SetToolTip(Me.btnOpenMapView, "Map View gives full comparison over the register map.  ")
        Me.btnOpenMapView.UseVisualStyleBackColor = True
        Me.btnOpenMapView.Visible = False
        '
        'radShowDiff
        '
        Me.radShowDiff.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radShowDiff.AutoSize = True
        Me.radShowDiff.Checked = True
        Me.radShowDiff.Location = New System.Drawing.Point(168, 602)
        Me.radShowDiff.Name = "radShowDiff"
        Me.radShowDiff.Size = New System.Drawing.Size(133, 17)
        Me.radShowDiff.TabIndex = 888
        Me.radShowDiff.TabStop = True
        Me.radShowDiff.Text = "Only Show Differences"
        Me.radShowDiff.UseVisualStyleBackColor = True
        Me.radShowDiff.Visible = False
        '
        'radShowAll
        '
        Me.radShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radShowAll.AutoSize = True
        Me.radShowAll.Location = New System.Drawing.Point(8, 602)
        Me.radShowAll.Name = "radShowAll"
        Me.radShowAll.Size = New System.Drawing.Size(113, 17)
        Me.radShowAll.TabIndex = 887
        Me.radShowAll.Text = "Show All Registers"
        Me.radShowAll.UseVisualStyleBackColor = True
        Me.radShowAll.Visible = False
        '
        'txtDisplayName2
        '
        Me.txtDisplayName2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayName2.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisplayName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisplayName2.Enabled = False
        Me.txtDisplayName2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayName2.Location = New System.Drawing.Point(835, 72)
        Me.txtDisplayName2.Name = "txtDisplayName2"
        Me.txtDisplayName2.ReadOnly = True
        Me.txtDisplayName2.Size = New System.Drawing.Size(181, 23)
        Me.txtDisplayName2.TabIndex = 885
        '
        'lblPath
        '
        Me.lblPath.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPath.AutoSize = True
        Me.lblPath.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPath.Location = New System.Drawing.Point(471, 6)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(104, 15)
        Me.lblPath.TabIndex = 884
        Me.lblPath.Text = "Config File Path"
        '
        'txtDisplayName1
        '
        Me.txtDisplayName1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplayName1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisplayName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisplayName1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayName1.Location = New System.Drawing.Point(835, 28)
        Me.txtDisplayName1.Name = "txtDisplayName1"
        Me.txtDisplayName1.ReadOnly = True
        Me.txtDisplayName1.Size = New System.Drawing.Size(181, 23)
        Me.txtDisplayName1.TabIndex = 883
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(868, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 882
        Me.Label1.Text = "Displaying Name"
        '
        'txtConfigPath2
        '
        Me.txtConfigPath2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConfigPath2.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfigPath2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConfigPath2.Enabled = False
        Me.txtConfigPath2.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfigPath2.Location = New System.Drawing.Point(283, 72)
        Me.txtConfigPath2.Name = "txtConfigPath2"
        Me.txtConfigPath2.ReadOnly = True
        Me.txtConfigPath2.Size = New System.Drawing.Size(526, 23)
        Me.txtConfigPath2.TabIndex = 881
        '
        'txtConfigPath1
        '
        Me.txtConfigPath1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConfigPath1.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfigPath1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConfigPath1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfigPath1.Location = New System.Drawing.Point(283, 28)
        Me.txtConfigPath1.Name = "txtConfigPath1"
        Me.txtConfigPath1.ReadOnly = True
        Me.txtConfigPath1.Size = New System.Drawing.Size(526, 23)
        Me.txtConfigPath1.TabIndex = 880
        '
        'lblPMBusConfigFile2
        '
        Me.lblPMBusConfigFile2.AutoSize = True
        Me.lblPMBusConfigFile2.Location = New System.Drawing.Point(550, 2)
        Me.lblPMBusConfigFile2.Name = "lblPMBusConfigFile2"
        Me.lblPMBusConfigFile2.Size = New System.Drawing.Size(0, 13)
        Me.lblPMBusConfigFile2.TabIndex = 879
        '
        'btnReadRegisters2
        '
        Me.btnReadRegisters2.BackColor = System.Drawing.Color.White
        Me.btnReadRegisters2.Enabled = False
        Me.btnReadRegisters2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegisters2.Location = New System.Drawing.Point(142, 65)
        Me.btnReadRegisters2.Name = "btnReadRegisters2"
        Me.btnReadRegisters2.Size = New System.Drawing.Size(135, 36)
        Me.btnReadRegisters2.TabIndex = 878
        Me.btnReadRegisters2.Text = "Read from Device 2"
        Me.btnReadRegisters2.UseVisualStyleBackColor = False
        '
        'btnReadRegisters1
        '
        Me.btnReadRegisters1.BackColor = System.Drawing.Color.White
        Me.btnReadRegisters1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegisters1.Location = New System.Drawing.Point(142, 21)
        Me.btnReadRegisters1.Name = "btnReadRegisters1"
        Me.btnReadRegisters1.Size = New System.Drawing.Size(135, 36)
        Me.btnReadRegisters1.TabIndex = 877
        Me.btnReadRegisters1.Text = "Read from Device 1"
        Me.btnReadRegisters1.UseVisualStyleBackColor = False
        '
        'btnLoadConfig2
        '
        Me.btnLoadConfig2.BackColor = System.Drawing.Color.White
        Me.btnLoadConfig2.Enabled = False
        Me.btnLoadConfig2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig2.Location = New System.Drawing.Point(8, 65)
        Me.btnLoadConfig2.Name = "btnLoadConfig2"
        Me.btnLoadConfig2.Size = New System.Drawing.Size(128, 36)
        Me.btnLoadConfig2.TabIndex = 876
        Me.btnLoadConfig2.Text = "Load Config File 2"
        Me.btnLoadConfig2.UseVisualStyleBackColor = False
        '
        'btnLoadConfig1
        '
        Me.btnLoadConfig1.BackColor = System.Drawing.Color.White
        Me.btnLoadConfig1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig1.Location = New System.Drawing.Point(8, 21)
        Me.btnLoadConfig1.Name = "btnLoadConfig1"
        Me.btnLoadConfig1.Size = New System.Drawing.Size(128, 36)
        Me.btnLoadConfig1.TabIndex = 875
        Me.btnLoadConfig1.Text = "Load Config File 1"
        Me.btnLoadConfig1.UseVisualStyleBackColor = False
        '
        'lblDeviceInfo
        '
        Me.lblDeviceInfo.AutoSize = True
        Me.lblDeviceInfo.Location = New System.Drawing.Point(47, 3)
        Me.lblDeviceInfo.Name = "lblDeviceInfo"
        Me.lblDeviceInfo.Size = New System.Drawing.Size(44, 13)
        Me.lblDeviceInfo.TabIndex = 886
        Me.lblDeviceInfo.Text = "Device:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportExcel.Location = New System.Drawing.Point(336, 599)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(126, 23)
        Me.btnExportExcel.TabIndex = 892
        Me.btnExportExcel.Text = "Export to Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = True
        '
        'SequoiaComparator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1037, 624)
        Me.Controls.Add(Me.btnExportExcel)
        Me.Controls.Add(Me.btnOpenMapView)
        Me.Controls.Add(Me.radShowDiff)
        Me.Controls.Add(Me.radShowAll)
        Me.Controls.Add(Me.txtDisplayName2)
        Me.Controls.Add(Me.lblPath)
        Me.Controls.Add(Me.txtDisplayName1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtConfigPath2)
        Me.Controls.Add(Me.txtConfigPath1)
        Me.Controls.Add(Me.lblPMBusConfigFile2)
        Me.Controls.Add(Me.btnReadRegisters2)
        Me.Controls.Add(Me.btnReadRegisters1)
        Me.Controls.Add(Me.btnLoadConfig2)
        Me.Controls.Add(Me.btnLoadConfig1)
        Me.Controls.Add(Me.lblDeviceInfo)
        Me.Name = "SequoiaComparator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequoia_Comparator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOpenMapView As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents radShowDiff As System.Windows.Forms.RadioButton
    Friend WithEvents radShowAll As System.Windows.Forms.RadioButton
    Friend WithEvents txtDisplayName2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents txtDisplayName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtConfigPath2 As System.Windows.Forms.TextBox
    Friend WithEvents txtConfigPath1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPMBusConfigFile2 As System.Windows.Forms.Label
    Friend WithEvents btnReadRegisters2 As System.Windows.Forms.Button
    Friend WithEvents btnReadRegisters1 As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig2 As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig1 As System.Windows.Forms.Button
    Friend WithEvents lblDeviceInfo As System.Windows.Forms.Label
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
End Class
