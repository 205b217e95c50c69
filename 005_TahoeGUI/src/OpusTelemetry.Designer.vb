<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpusTelemetry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpusTelemetry))
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstLoopCFaults = New System.Windows.Forms.ListBox()
        Me.grpLoopBFaults = New System.Windows.Forms.GroupBox()
        Me.lstLoopBFaults = New System.Windows.Forms.ListBox()
        Me.btnClearFaults = New System.Windows.Forms.Button()
        Me.grpBasic = New System.Windows.Forms.GroupBox()
        Me.grpFaults = New System.Windows.Forms.GroupBox()
        Me.lstLoopAFaults = New System.Windows.Forms.ListBox()
        Me.timerTelemetry = New System.Windows.Forms.Timer(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.lvwLoop = New TahoeGUI.FlickerFreeListView()
        Me.lvwCommon = New TahoeGUI.FlickerFreeListView()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.grpLoopBFaults.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.grpFaults.SuspendLayout()
        Me.SuspendLayout()
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstLoopCFaults)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(303, 229)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(245, 104)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Faults - Loop C"
        '
        'lstLoopCFaults
        '
        Me.lstLoopCFaults.FormattingEnabled = True
        Me.lstLoopCFaults.Location = New System.Drawing.Point(6, 17)
        Me.lstLoopCFaults.Margin = New System.Windows.Forms.Padding(2)
        Me.lstLoopCFaults.Name = "lstLoopCFaults"
        Me.lstLoopCFaults.Size = New System.Drawing.Size(236, 82)
        Me.lstLoopCFaults.TabIndex = 1
        '
        'grpLoopBFaults
        '
        Me.grpLoopBFaults.Controls.Add(Me.lstLoopBFaults)
        Me.grpLoopBFaults.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBFaults.Location = New System.Drawing.Point(297, 119)
        Me.grpLoopBFaults.Margin = New System.Windows.Forms.Padding(2)
        Me.grpLoopBFaults.Name = "grpLoopBFaults"
        Me.grpLoopBFaults.Padding = New System.Windows.Forms.Padding(2)
        Me.grpLoopBFaults.Size = New System.Drawing.Size(245, 106)
        Me.grpLoopBFaults.TabIndex = 9
        Me.grpLoopBFaults.TabStop = False
        Me.grpLoopBFaults.Text = "Faults - Loop B"
        '
        'lstLoopBFaults
        '
        Me.lstLoopBFaults.FormattingEnabled = True
        Me.lstLoopBFaults.Location = New System.Drawing.Point(6, 17)
        Me.lstLoopBFaults.Margin = New System.Windows.Forms.Padding(2)
        Me.lstLoopBFaults.Name = "lstLoopBFaults"
        Me.lstLoopBFaults.Size = New System.Drawing.Size(236, 82)
        Me.lstLoopBFaults.TabIndex = 1
        '
        'btnClearFaults
        '
        Me.btnClearFaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClearFaults.Location = New System.Drawing.Point(392, 349)
        Me.btnClearFaults.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClearFaults.Name = "btnClearFaults"
        Me.btnClearFaults.Size = New System.Drawing.Size(87, 21)
        Me.btnClearFaults.TabIndex = 8
        Me.btnClearFaults.Text = "Clear Faults"
        Me.btnClearFaults.UseVisualStyleBackColor = True
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.lvwLoop)
        Me.grpBasic.Controls.Add(Me.lvwCommon)
        Me.grpBasic.ForeColor = System.Drawing.Color.Blue
        Me.grpBasic.Location = New System.Drawing.Point(11, 11)
        Me.grpBasic.Margin = New System.Windows.Forms.Padding(2)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(2)
        Me.grpBasic.Size = New System.Drawing.Size(282, 365)
        Me.grpBasic.TabIndex = 0
        Me.grpBasic.TabStop = False
        Me.grpBasic.Text = "Basic"
        '
        'grpFaults
        '
        Me.grpFaults.Controls.Add(Me.lstLoopAFaults)
        Me.grpFaults.ForeColor = System.Drawing.Color.Blue
        Me.grpFaults.Location = New System.Drawing.Point(297, 11)
        Me.grpFaults.Margin = New System.Windows.Forms.Padding(2)
        Me.grpFaults.Name = "grpFaults"
        Me.grpFaults.Padding = New System.Windows.Forms.Padding(2)
        Me.grpFaults.Size = New System.Drawing.Size(245, 104)
        Me.grpFaults.TabIndex = 2
        Me.grpFaults.TabStop = False
        Me.grpFaults.Text = "Faults - Loop A"
        '
        'lstLoopAFaults
        '
        Me.lstLoopAFaults.FormattingEnabled = True
        Me.lstLoopAFaults.Location = New System.Drawing.Point(8, 15)
        Me.lstLoopAFaults.Margin = New System.Windows.Forms.Padding(2)
        Me.lstLoopAFaults.Name = "lstLoopAFaults"
        Me.lstLoopAFaults.Size = New System.Drawing.Size(234, 82)
        Me.lstLoopAFaults.TabIndex = 0
        '
        'timerTelemetry
        '
        Me.timerTelemetry.Interval = 500
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(215, 384)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(90, 22)
        Me.btnRefresh.TabIndex = 70
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        Me.btnRefresh.Visible = False
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(83, 384)
        Me.btnWrite.Margin = New System.Windows.Forms.Padding(2)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(90, 22)
        Me.btnWrite.TabIndex = 68
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        Me.btnWrite.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(341, 384)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 22)
        Me.btnClose.TabIndex = 69
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(423, 384)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(2)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(56, 22)
        Me.btnHelp.TabIndex = 71
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.btnHelp.Visible = False
        '
        'lvwLoop
        '
        Me.lvwLoop.GridLines = True
        Me.lvwLoop.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwLoop.Location = New System.Drawing.Point(3, 108)
        Me.lvwLoop.Margin = New System.Windows.Forms.Padding(2)
        Me.lvwLoop.Name = "lvwLoop"
        Me.lvwLoop.Size = New System.Drawing.Size(274, 251)
        Me.lvwLoop.TabIndex = 3
        Me.lvwLoop.UseCompatibleStateImageBehavior = False
        Me.lvwLoop.View = System.Windows.Forms.View.Details
        '
        'lvwCommon
        '
        Me.lvwCommon.GridLines = True
        Me.lvwCommon.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCommon.Location = New System.Drawing.Point(4, 15)
        Me.lvwCommon.Margin = New System.Windows.Forms.Padding(2)
        Me.lvwCommon.Name = "lvwCommon"
        Me.lvwCommon.Size = New System.Drawing.Size(274, 89)
        Me.lvwCommon.TabIndex = 2
        Me.lvwCommon.UseCompatibleStateImageBehavior = False
        Me.lvwCommon.View = System.Windows.Forms.View.Details
        '
        'OpusTelemetry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 411)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.grpLoopBFaults)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnClearFaults)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.grpBasic)
        Me.Controls.Add(Me.grpFaults)
        Me.Controls.Add(Me.btnRefresh)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "OpusTelemetry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opus_Telemetry"
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpLoopBFaults.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpFaults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents grpLoopBFaults As System.Windows.Forms.GroupBox
    Friend WithEvents lstLoopBFaults As System.Windows.Forms.ListBox
    Friend WithEvents btnClearFaults As System.Windows.Forms.Button
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents lvwLoop As FlickerFreeListView
    Friend WithEvents lvwCommon As FlickerFreeListView
    Friend WithEvents grpFaults As System.Windows.Forms.GroupBox
    Friend WithEvents lstLoopAFaults As System.Windows.Forms.ListBox
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents timerTelemetry As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstLoopCFaults As System.Windows.Forms.ListBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
End Class
