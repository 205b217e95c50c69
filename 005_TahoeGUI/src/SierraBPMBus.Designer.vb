<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBPMBus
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
        Me.btnSortCommand = New System.Windows.Forms.Button()
        Me.cboPMBcommand = New System.Windows.Forms.ComboBox()
        Me.Label569 = New System.Windows.Forms.Label()
        Me.pnlPMBusList = New System.Windows.Forms.Panel()
        Me.btnWirteAllPMBus = New System.Windows.Forms.Button()
        Me.btnCompareConfig = New System.Windows.Forms.Button()
        Me.btnLoadConfig = New System.Windows.Forms.Button()
        Me.btnContinuous = New System.Windows.Forms.Button()
        Me.btnReadOnce = New System.Windows.Forms.Button()
        Me.btnSaveConfig = New System.Windows.Forms.Button()
        Me.tmrPMBus = New System.Windows.Forms.Timer(Me.components)
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.picRead = New System.Windows.Forms.PictureBox()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.txtPMBus = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlLoopAStatus = New System.Windows.Forms.Panel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.pnlLoopBStatus = New System.Windows.Forms.Panel()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSortCommand
        '
        Me.btnSortCommand.BackColor = System.Drawing.Color.Yellow
        Me.btnSortCommand.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSortCommand.Location = New System.Drawing.Point(12, 21)
        Me.btnSortCommand.Name = "btnSortCommand"
        Me.btnSortCommand.Size = New System.Drawing.Size(47, 23)
        Me.btnSortCommand.TabIndex = 852
        Me.btnSortCommand.Text = "A-Z"
        Me.btnSortCommand.UseVisualStyleBackColor = False
        '
        'cboPMBcommand
        '
        Me.cboPMBcommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPMBcommand.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPMBcommand.FormattingEnabled = True
        Me.cboPMBcommand.Location = New System.Drawing.Point(65, 22)
        Me.cboPMBcommand.Name = "cboPMBcommand"
        Me.cboPMBcommand.Size = New System.Drawing.Size(210, 23)
        Me.cboPMBcommand.TabIndex = 848
        '
        'Label569
        '
        Me.Label569.AutoSize = True
        Me.Label569.Location = New System.Drawing.Point(144, 7)
        Me.Label569.Name = "Label569"
        Me.Label569.Size = New System.Drawing.Size(54, 13)
        Me.Label569.TabIndex = 851
        Me.Label569.Text = "Command"
        '
        'pnlPMBusList
        '
        Me.pnlPMBusList.Location = New System.Drawing.Point(3, 6)
        Me.pnlPMBusList.Name = "pnlPMBusList"
        Me.pnlPMBusList.Size = New System.Drawing.Size(553, 441)
        Me.pnlPMBusList.TabIndex = 853
        '
        'btnWirteAllPMBus
        '
        Me.btnWirteAllPMBus.BackColor = System.Drawing.Color.White
        Me.btnWirteAllPMBus.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWirteAllPMBus.Location = New System.Drawing.Point(624, 495)
        Me.btnWirteAllPMBus.Name = "btnWirteAllPMBus"
        Me.btnWirteAllPMBus.Size = New System.Drawing.Size(146, 30)
        Me.btnWirteAllPMBus.TabIndex = 864
        Me.btnWirteAllPMBus.Text = "Write All"
        Me.btnWirteAllPMBus.UseVisualStyleBackColor = False
        Me.btnWirteAllPMBus.Visible = False
        '
        'btnCompareConfig
        '
        Me.btnCompareConfig.BackColor = System.Drawing.Color.White
        Me.btnCompareConfig.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompareConfig.Location = New System.Drawing.Point(624, 535)
        Me.btnCompareConfig.Name = "btnCompareConfig"
        Me.btnCompareConfig.Size = New System.Drawing.Size(146, 30)
        Me.btnCompareConfig.TabIndex = 863
        Me.btnCompareConfig.Text = "Compare Excel Config"
        Me.btnCompareConfig.UseVisualStyleBackColor = False
        Me.btnCompareConfig.Visible = False
        '
        'btnLoadConfig
        '
        Me.btnLoadConfig.BackColor = System.Drawing.Color.White
        Me.btnLoadConfig.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadConfig.Location = New System.Drawing.Point(331, 495)
        Me.btnLoadConfig.Name = "btnLoadConfig"
        Me.btnLoadConfig.Size = New System.Drawing.Size(121, 30)
        Me.btnLoadConfig.TabIndex = 862
        Me.btnLoadConfig.Text = "Load Excel Config"
        Me.btnLoadConfig.UseVisualStyleBackColor = False
        Me.btnLoadConfig.Visible = False
        '
        'btnContinuous
        '
        Me.btnContinuous.BackColor = System.Drawing.Color.White
        Me.btnContinuous.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinuous.Location = New System.Drawing.Point(470, 495)
        Me.btnContinuous.Name = "btnContinuous"
        Me.btnContinuous.Size = New System.Drawing.Size(128, 30)
        Me.btnContinuous.TabIndex = 858
        Me.btnContinuous.Text = "Continuous Update"
        Me.btnContinuous.UseVisualStyleBackColor = False
        '
        'btnReadOnce
        '
        Me.btnReadOnce.BackColor = System.Drawing.Color.White
        Me.btnReadOnce.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadOnce.Location = New System.Drawing.Point(470, 535)
        Me.btnReadOnce.Name = "btnReadOnce"
        Me.btnReadOnce.Size = New System.Drawing.Size(128, 30)
        Me.btnReadOnce.TabIndex = 857
        Me.btnReadOnce.Text = "Read Once"
        Me.btnReadOnce.UseVisualStyleBackColor = False
        '
        'btnSaveConfig
        '
        Me.btnSaveConfig.BackColor = System.Drawing.Color.White
        Me.btnSaveConfig.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveConfig.Location = New System.Drawing.Point(331, 535)
        Me.btnSaveConfig.Name = "btnSaveConfig"
        Me.btnSaveConfig.Size = New System.Drawing.Size(121, 30)
        Me.btnSaveConfig.TabIndex = 861
        Me.btnSaveConfig.Text = "Save Excel Config"
        Me.btnSaveConfig.UseVisualStyleBackColor = False
        '
        'tmrPMBus
        '
        Me.tmrPMBus.Interval = 1000
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(216, 526)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 913
        Me.picWrite.TabStop = False
        '
        'picRead
        '
        Me.picRead.Location = New System.Drawing.Point(97, 526)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 912
        Me.picRead.TabStop = False
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.Color.White
        Me.btnWrite.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(134, 523)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(77, 27)
        Me.btnWrite.TabIndex = 911
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.Color.White
        Me.btnRead.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRead.Location = New System.Drawing.Point(33, 523)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(59, 27)
        Me.btnRead.TabIndex = 910
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'txtPMBus
        '
        Me.txtPMBus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPMBus.Location = New System.Drawing.Point(12, 261)
        Me.txtPMBus.Multiline = True
        Me.txtPMBus.Name = "txtPMBus"
        Me.txtPMBus.ReadOnly = True
        Me.txtPMBus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPMBus.Size = New System.Drawing.Size(263, 225)
        Me.txtPMBus.TabIndex = 914
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(281, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(567, 479)
        Me.TabControl1.TabIndex = 916
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlPMBusList)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(559, 453)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Summary"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage2.Controls.Add(Me.pnlLoopAStatus)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(559, 453)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "LoopA Status"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlLoopAStatus
        '
        Me.pnlLoopAStatus.BackgroundImage = My.Resources.Resources.PMBusStatus
        Me.pnlLoopAStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLoopAStatus.Location = New System.Drawing.Point(3, 6)
        Me.pnlLoopAStatus.Name = "pnlLoopAStatus"
        Me.pnlLoopAStatus.Size = New System.Drawing.Size(553, 441)
        Me.pnlLoopAStatus.TabIndex = 854
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pnlLoopBStatus)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(559, 453)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "LoopB Status"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'pnlLoopBStatus
        '
        Me.pnlLoopBStatus.BackgroundImage = My.Resources.Resources.PMBusStatus
        Me.pnlLoopBStatus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLoopBStatus.Location = New System.Drawing.Point(3, 6)
        Me.pnlLoopBStatus.Name = "pnlLoopBStatus"
        Me.pnlLoopBStatus.Size = New System.Drawing.Size(553, 441)
        Me.pnlLoopBStatus.TabIndex = 855
        '
        'SierraBPMBus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(850, 578)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtPMBus)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.picRead)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.btnWirteAllPMBus)
        Me.Controls.Add(Me.btnCompareConfig)
        Me.Controls.Add(Me.btnLoadConfig)
        Me.Controls.Add(Me.btnContinuous)
        Me.Controls.Add(Me.btnReadOnce)
        Me.Controls.Add(Me.btnSaveConfig)
        Me.Controls.Add(Me.btnSortCommand)
        Me.Controls.Add(Me.cboPMBcommand)
        Me.Controls.Add(Me.Label569)
        Me.Name = "SierraBPMBus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SierraB_PMBus"
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSortCommand As System.Windows.Forms.Button
    Friend WithEvents cboPMBcommand As System.Windows.Forms.ComboBox
    Friend WithEvents Label569 As System.Windows.Forms.Label
    Friend WithEvents pnlPMBusList As System.Windows.Forms.Panel
    Friend WithEvents btnWirteAllPMBus As System.Windows.Forms.Button
    Friend WithEvents btnCompareConfig As System.Windows.Forms.Button
    Friend WithEvents btnLoadConfig As System.Windows.Forms.Button
    Friend WithEvents btnContinuous As System.Windows.Forms.Button
    Friend WithEvents btnReadOnce As System.Windows.Forms.Button
    Friend WithEvents btnSaveConfig As System.Windows.Forms.Button
    Friend WithEvents tmrPMBus As System.Windows.Forms.Timer
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtPMBus As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents pnlLoopAStatus As System.Windows.Forms.Panel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents pnlLoopBStatus As System.Windows.Forms.Panel
End Class
