<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MalibuR1OutputSettings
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
        Me.cboVboot = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblFixedOVPThreshold = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.nudLoopALLSlopeUnit = New System.Windows.Forms.Label
        Me.nudLoadlineSlope = New System.Windows.Forms.NumericUpDown
        Me.lblLoopALLOffset = New System.Windows.Forms.Label
        Me.lblLoopALLSlope = New System.Windows.Forms.Label
        Me.grpVidStep = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbo625mV = New System.Windows.Forms.ComboBox
        Me.rad10mV = New System.Windows.Forms.RadioButton
        Me.rad5mV = New System.Windows.Forms.RadioButton
        Me.rad625mV = New System.Windows.Forms.RadioButton
        Me.grpOperationMode = New System.Windows.Forms.GroupBox
        Me.radSVID = New System.Windows.Forms.RadioButton
        Me.radPMBus = New System.Windows.Forms.RadioButton
        Me.grpVbootOptions = New System.Windows.Forms.GroupBox
        Me.radVbootReg = New System.Windows.Forms.RadioButton
        Me.radVBTPin = New System.Windows.Forms.RadioButton
        Me.grpResolutionOptions = New System.Windows.Forms.GroupBox
        Me.radResRegister = New System.Windows.Forms.RadioButton
        Me.radModePin = New System.Windows.Forms.RadioButton
        Me.grpLoadlineRange = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rad50mOhm = New System.Windows.Forms.RadioButton
        Me.rad10mOhm = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudInductance = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudLoadlineBandwidth = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboLoopZero = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radDEM = New System.Windows.Forms.RadioButton
        Me.radFCCM = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboAocpThreshSel = New System.Windows.Forms.ComboBox
        CType(Me.nudLoadlineSlope, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVidStep.SuspendLayout()
        Me.grpOperationMode.SuspendLayout()
        Me.grpVbootOptions.SuspendLayout()
        Me.grpResolutionOptions.SuspendLayout()
        Me.grpLoadlineRange.SuspendLayout()
        CType(Me.nudInductance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoadlineBandwidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboVboot
        '
        Me.cboVboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVboot.FormattingEnabled = True
        Me.cboVboot.Items.AddRange(New Object() {"0.8", "1.0", "1.2", "1.35", "1.5", "1.8", "2.2", "2.85"})
        Me.cboVboot.Location = New System.Drawing.Point(375, 143)
        Me.cboVboot.Name = "cboVboot"
        Me.cboVboot.Size = New System.Drawing.Size(65, 23)
        Me.cboVboot.TabIndex = 1188
        Me.cboVboot.Text = "1.35"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(443, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 15)
        Me.Label12.TabIndex = 1187
        Me.Label12.Text = "V"
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(21, 299)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(100, 27)
        Me.btnWrite.TabIndex = 61
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(172, 299)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(107, 27)
        Me.btnRefresh.TabIndex = 0
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(354, 299)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblFixedOVPThreshold
        '
        Me.lblFixedOVPThreshold.AutoSize = True
        Me.lblFixedOVPThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixedOVPThreshold.Location = New System.Drawing.Point(334, 147)
        Me.lblFixedOVPThreshold.Name = "lblFixedOVPThreshold"
        Me.lblFixedOVPThreshold.Size = New System.Drawing.Size(38, 15)
        Me.lblFixedOVPThreshold.TabIndex = 1189
        Me.lblFixedOVPThreshold.Text = "Vboot"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(192, 262)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 13)
        Me.Label27.TabIndex = 1194
        Me.Label27.Text = "pF"
        '
        'nudLoopALLSlopeUnit
        '
        Me.nudLoopALLSlopeUnit.AutoSize = True
        Me.nudLoopALLSlopeUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudLoopALLSlopeUnit.Location = New System.Drawing.Point(191, 231)
        Me.nudLoopALLSlopeUnit.Name = "nudLoopALLSlopeUnit"
        Me.nudLoopALLSlopeUnit.Size = New System.Drawing.Size(23, 13)
        Me.nudLoopALLSlopeUnit.TabIndex = 1193
        Me.nudLoopALLSlopeUnit.Text = "mΩ"
        '
        'nudLoadlineSlope
        '
        Me.nudLoadlineSlope.DecimalPlaces = 3
        Me.nudLoadlineSlope.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoadlineSlope.Location = New System.Drawing.Point(123, 227)
        Me.nudLoadlineSlope.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudLoadlineSlope.Name = "nudLoadlineSlope"
        Me.nudLoadlineSlope.Size = New System.Drawing.Size(65, 20)
        Me.nudLoadlineSlope.TabIndex = 1190
        Me.nudLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopALLOffset
        '
        Me.lblLoopALLOffset.AutoSize = True
        Me.lblLoopALLOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopALLOffset.Location = New System.Drawing.Point(16, 260)
        Me.lblLoopALLOffset.Name = "lblLoopALLOffset"
        Me.lblLoopALLOffset.Size = New System.Drawing.Size(126, 13)
        Me.lblLoopALLOffset.TabIndex = 1192
        Me.lblLoopALLOffset.Text = "Loop Zero Compensation"
        '
        'lblLoopALLSlope
        '
        Me.lblLoopALLSlope.AutoSize = True
        Me.lblLoopALLSlope.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopALLSlope.Location = New System.Drawing.Point(47, 231)
        Me.lblLoopALLSlope.Name = "lblLoopALLSlope"
        Me.lblLoopALLSlope.Size = New System.Drawing.Size(74, 13)
        Me.lblLoopALLSlope.TabIndex = 1191
        Me.lblLoopALLSlope.Text = "LoadlineSlope"
        '
        'grpVidStep
        '
        Me.grpVidStep.BackColor = System.Drawing.Color.White
        Me.grpVidStep.Controls.Add(Me.Label6)
        Me.grpVidStep.Controls.Add(Me.cbo625mV)
        Me.grpVidStep.Controls.Add(Me.rad10mV)
        Me.grpVidStep.Controls.Add(Me.rad5mV)
        Me.grpVidStep.Location = New System.Drawing.Point(259, 60)
        Me.grpVidStep.Name = "grpVidStep"
        Me.grpVidStep.Size = New System.Drawing.Size(227, 77)
        Me.grpVidStep.TabIndex = 1196
        Me.grpVidStep.TabStop = False
        Me.grpVidStep.Text = "VID Step"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(127, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 1209
        Me.Label6.Text = "mV"
        '
        'cbo625mV
        '
        Me.cbo625mV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo625mV.FormattingEnabled = True
        Me.cbo625mV.Items.AddRange(New Object() {"3.90625", "1.953125", "0.976563", "0.488281", "0.244141"})
        Me.cbo625mV.Location = New System.Drawing.Point(44, 45)
        Me.cbo625mV.Name = "cbo625mV"
        Me.cbo625mV.Size = New System.Drawing.Size(82, 23)
        Me.cbo625mV.TabIndex = 1208
        Me.cbo625mV.Text = "0.976563"
        '
        'rad10mV
        '
        Me.rad10mV.AutoSize = True
        Me.rad10mV.Location = New System.Drawing.Point(136, 19)
        Me.rad10mV.Name = "rad10mV"
        Me.rad10mV.Size = New System.Drawing.Size(55, 17)
        Me.rad10mV.TabIndex = 1029
        Me.rad10mV.Text = "10 mV"
        Me.rad10mV.UseVisualStyleBackColor = True
        '
        'rad5mV
        '
        Me.rad5mV.AutoSize = True
        Me.rad5mV.Checked = True
        Me.rad5mV.Location = New System.Drawing.Point(44, 19)
        Me.rad5mV.Name = "rad5mV"
        Me.rad5mV.Size = New System.Drawing.Size(49, 17)
        Me.rad5mV.TabIndex = 1028
        Me.rad5mV.TabStop = True
        Me.rad5mV.Text = "5 mV"
        Me.rad5mV.UseVisualStyleBackColor = True
        '
        'rad625mV
        '
        Me.rad625mV.AutoSize = True
        Me.rad625mV.Location = New System.Drawing.Point(446, 309)
        Me.rad625mV.Name = "rad625mV"
        Me.rad625mV.Size = New System.Drawing.Size(64, 17)
        Me.rad625mV.TabIndex = 1030
        Me.rad625mV.Text = "6.25 mV"
        Me.rad625mV.UseVisualStyleBackColor = True
        Me.rad625mV.Visible = False
        '
        'grpOperationMode
        '
        Me.grpOperationMode.BackColor = System.Drawing.Color.White
        Me.grpOperationMode.Controls.Add(Me.radSVID)
        Me.grpOperationMode.Controls.Add(Me.radPMBus)
        Me.grpOperationMode.Location = New System.Drawing.Point(21, 12)
        Me.grpOperationMode.Name = "grpOperationMode"
        Me.grpOperationMode.Size = New System.Drawing.Size(211, 44)
        Me.grpOperationMode.TabIndex = 1197
        Me.grpOperationMode.TabStop = False
        Me.grpOperationMode.Text = "Operation Mode"
        '
        'radSVID
        '
        Me.radSVID.AutoSize = True
        Me.radSVID.Location = New System.Drawing.Point(102, 19)
        Me.radSVID.Name = "radSVID"
        Me.radSVID.Size = New System.Drawing.Size(50, 17)
        Me.radSVID.TabIndex = 1029
        Me.radSVID.Text = "SVID"
        Me.radSVID.UseVisualStyleBackColor = True
        '
        'radPMBus
        '
        Me.radPMBus.AutoSize = True
        Me.radPMBus.Checked = True
        Me.radPMBus.Location = New System.Drawing.Point(15, 19)
        Me.radPMBus.Name = "radPMBus"
        Me.radPMBus.Size = New System.Drawing.Size(59, 17)
        Me.radPMBus.TabIndex = 1028
        Me.radPMBus.TabStop = True
        Me.radPMBus.Text = "PMBus"
        Me.radPMBus.UseVisualStyleBackColor = True
        '
        'grpVbootOptions
        '
        Me.grpVbootOptions.BackColor = System.Drawing.Color.White
        Me.grpVbootOptions.Controls.Add(Me.radVbootReg)
        Me.grpVbootOptions.Controls.Add(Me.radVBTPin)
        Me.grpVbootOptions.Location = New System.Drawing.Point(21, 62)
        Me.grpVbootOptions.Name = "grpVbootOptions"
        Me.grpVbootOptions.Size = New System.Drawing.Size(211, 44)
        Me.grpVbootOptions.TabIndex = 1198
        Me.grpVbootOptions.TabStop = False
        Me.grpVbootOptions.Text = "Vboot Options"
        '
        'radVbootReg
        '
        Me.radVbootReg.AutoSize = True
        Me.radVbootReg.Location = New System.Drawing.Point(102, 19)
        Me.radVbootReg.Name = "radVbootReg"
        Me.radVbootReg.Size = New System.Drawing.Size(95, 17)
        Me.radVbootReg.TabIndex = 1029
        Me.radVbootReg.Text = "Vboot Register"
        Me.radVbootReg.UseVisualStyleBackColor = True
        '
        'radVBTPin
        '
        Me.radVBTPin.AutoSize = True
        Me.radVBTPin.Checked = True
        Me.radVBTPin.Location = New System.Drawing.Point(15, 19)
        Me.radVBTPin.Name = "radVBTPin"
        Me.radVBTPin.Size = New System.Drawing.Size(64, 17)
        Me.radVBTPin.TabIndex = 1028
        Me.radVBTPin.TabStop = True
        Me.radVBTPin.Text = "VBT Pin"
        Me.radVBTPin.UseVisualStyleBackColor = True
        '
        'grpResolutionOptions
        '
        Me.grpResolutionOptions.BackColor = System.Drawing.Color.White
        Me.grpResolutionOptions.Controls.Add(Me.radResRegister)
        Me.grpResolutionOptions.Controls.Add(Me.radModePin)
        Me.grpResolutionOptions.Location = New System.Drawing.Point(259, 10)
        Me.grpResolutionOptions.Name = "grpResolutionOptions"
        Me.grpResolutionOptions.Size = New System.Drawing.Size(227, 44)
        Me.grpResolutionOptions.TabIndex = 1199
        Me.grpResolutionOptions.TabStop = False
        Me.grpResolutionOptions.Text = "SVID Resolution Options"
        '
        'radResRegister
        '
        Me.radResRegister.AutoSize = True
        Me.radResRegister.Location = New System.Drawing.Point(104, 19)
        Me.radResRegister.Name = "radResRegister"
        Me.radResRegister.Size = New System.Drawing.Size(117, 17)
        Me.radResRegister.TabIndex = 1029
        Me.radResRegister.Text = "Resolution Register"
        Me.radResRegister.UseVisualStyleBackColor = True
        '
        'radModePin
        '
        Me.radModePin.AutoSize = True
        Me.radModePin.Checked = True
        Me.radModePin.Location = New System.Drawing.Point(17, 19)
        Me.radModePin.Name = "radModePin"
        Me.radModePin.Size = New System.Drawing.Size(70, 17)
        Me.radModePin.TabIndex = 1028
        Me.radModePin.TabStop = True
        Me.radModePin.Text = "Mode Pin"
        Me.radModePin.UseVisualStyleBackColor = True
        '
        'grpLoadlineRange
        '
        Me.grpLoadlineRange.BackColor = System.Drawing.Color.White
        Me.grpLoadlineRange.Controls.Add(Me.Label2)
        Me.grpLoadlineRange.Controls.Add(Me.Label1)
        Me.grpLoadlineRange.Controls.Add(Me.rad50mOhm)
        Me.grpLoadlineRange.Controls.Add(Me.rad10mOhm)
        Me.grpLoadlineRange.Location = New System.Drawing.Point(21, 112)
        Me.grpLoadlineRange.Name = "grpLoadlineRange"
        Me.grpLoadlineRange.Size = New System.Drawing.Size(211, 44)
        Me.grpLoadlineRange.TabIndex = 1199
        Me.grpLoadlineRange.TabStop = False
        Me.grpLoadlineRange.Text = "Loadline Range"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(148, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 1195
        Me.Label2.Text = "mΩ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(61, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 1194
        Me.Label1.Text = "mΩ"
        '
        'rad50mOhm
        '
        Me.rad50mOhm.AutoSize = True
        Me.rad50mOhm.Location = New System.Drawing.Point(102, 19)
        Me.rad50mOhm.Name = "rad50mOhm"
        Me.rad50mOhm.Size = New System.Drawing.Size(52, 17)
        Me.rad50mOhm.TabIndex = 1029
        Me.rad50mOhm.Text = "0 - 50"
        Me.rad50mOhm.UseVisualStyleBackColor = True
        '
        'rad10mOhm
        '
        Me.rad10mOhm.AutoSize = True
        Me.rad10mOhm.Checked = True
        Me.rad10mOhm.Location = New System.Drawing.Point(15, 19)
        Me.rad10mOhm.Name = "rad10mOhm"
        Me.rad10mOhm.Size = New System.Drawing.Size(52, 17)
        Me.rad10mOhm.TabIndex = 1028
        Me.rad10mOhm.TabStop = True
        Me.rad10mOhm.Text = "0 - 10"
        Me.rad10mOhm.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(443, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 1203
        Me.Label3.Text = "nH"
        '
        'nudInductance
        '
        Me.nudInductance.Location = New System.Drawing.Point(375, 176)
        Me.nudInductance.Maximum = New Decimal(New Integer() {42666, 0, 0, 0})
        Me.nudInductance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInductance.Name = "nudInductance"
        Me.nudInductance.Size = New System.Drawing.Size(65, 20)
        Me.nudInductance.TabIndex = 1201
        Me.nudInductance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudInductance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(310, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 1202
        Me.Label4.Text = "Inductance"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(443, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 1206
        Me.Label5.Text = "KHz"
        '
        'nudLoadlineBandwidth
        '
        Me.nudLoadlineBandwidth.Increment = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudLoadlineBandwidth.Location = New System.Drawing.Point(375, 206)
        Me.nudLoadlineBandwidth.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.nudLoadlineBandwidth.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudLoadlineBandwidth.Name = "nudLoadlineBandwidth"
        Me.nudLoadlineBandwidth.Size = New System.Drawing.Size(65, 20)
        Me.nudLoadlineBandwidth.TabIndex = 1204
        Me.nudLoadlineBandwidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoadlineBandwidth.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(271, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 1207
        Me.Label7.Text = "Loadline Bandwidth"
        '
        'cboLoopZero
        '
        Me.cboLoopZero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoopZero.FormattingEnabled = True
        Me.cboLoopZero.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.cboLoopZero.Location = New System.Drawing.Point(148, 255)
        Me.cboLoopZero.Name = "cboLoopZero"
        Me.cboLoopZero.Size = New System.Drawing.Size(40, 23)
        Me.cboLoopZero.TabIndex = 1208
        Me.cboLoopZero.Text = "1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.radDEM)
        Me.GroupBox1.Controls.Add(Me.radFCCM)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 163)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(211, 44)
        Me.GroupBox1.TabIndex = 1209
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "FCCM Mode"
        '
        'radDEM
        '
        Me.radDEM.AutoSize = True
        Me.radDEM.Location = New System.Drawing.Point(102, 19)
        Me.radDEM.Name = "radDEM"
        Me.radDEM.Size = New System.Drawing.Size(49, 17)
        Me.radDEM.TabIndex = 1029
        Me.radDEM.Text = "DEM"
        Me.radDEM.UseVisualStyleBackColor = True
        '
        'radFCCM
        '
        Me.radFCCM.AutoSize = True
        Me.radFCCM.Checked = True
        Me.radFCCM.Location = New System.Drawing.Point(15, 19)
        Me.radFCCM.Name = "radFCCM"
        Me.radFCCM.Size = New System.Drawing.Size(54, 17)
        Me.radFCCM.TabIndex = 1028
        Me.radFCCM.TabStop = True
        Me.radFCCM.Text = "FCCM"
        Me.radFCCM.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(334, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 15)
        Me.Label8.TabIndex = 1212
        Me.Label8.Text = "AOCP"
        '
        'cboAocpThreshSel
        '
        Me.cboAocpThreshSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAocpThreshSel.FormattingEnabled = True
        Me.cboAocpThreshSel.Items.AddRange(New Object() {"10 A", "15 A", "20 A", "25 A", "30 A", "40 A", "50 A"})
        Me.cboAocpThreshSel.Location = New System.Drawing.Point(375, 236)
        Me.cboAocpThreshSel.Name = "cboAocpThreshSel"
        Me.cboAocpThreshSel.Size = New System.Drawing.Size(65, 23)
        Me.cboAocpThreshSel.TabIndex = 1211
        Me.cboAocpThreshSel.Text = "50 A"
        '
        'MalibuR1OutputSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(509, 338)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboAocpThreshSel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboLoopZero)
        Me.Controls.Add(Me.lblLoopALLOffset)
        Me.Controls.Add(Me.rad625mV)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudLoadlineBandwidth)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudInductance)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grpLoadlineRange)
        Me.Controls.Add(Me.grpResolutionOptions)
        Me.Controls.Add(Me.grpVbootOptions)
        Me.Controls.Add(Me.grpOperationMode)
        Me.Controls.Add(Me.grpVidStep)
        Me.Controls.Add(Me.nudLoopALLSlopeUnit)
        Me.Controls.Add(Me.nudLoadlineSlope)
        Me.Controls.Add(Me.lblLoopALLSlope)
        Me.Controls.Add(Me.lblFixedOVPThreshold)
        Me.Controls.Add(Me.cboVboot)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnRefresh)
        Me.MinimizeBox = False
        Me.Name = "MalibuR1OutputSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MalibuR1OutputSettings"
        CType(Me.nudLoadlineSlope, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVidStep.ResumeLayout(False)
        Me.grpVidStep.PerformLayout()
        Me.grpOperationMode.ResumeLayout(False)
        Me.grpOperationMode.PerformLayout()
        Me.grpVbootOptions.ResumeLayout(False)
        Me.grpVbootOptions.PerformLayout()
        Me.grpResolutionOptions.ResumeLayout(False)
        Me.grpResolutionOptions.PerformLayout()
        Me.grpLoadlineRange.ResumeLayout(False)
        Me.grpLoadlineRange.PerformLayout()
        CType(Me.nudInductance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoadlineBandwidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboVboot As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblFixedOVPThreshold As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents nudLoopALLSlopeUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoadlineSlope As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopALLOffset As System.Windows.Forms.Label
    Friend WithEvents lblLoopALLSlope As System.Windows.Forms.Label
    Friend WithEvents grpVidStep As System.Windows.Forms.GroupBox
    Friend WithEvents rad10mV As System.Windows.Forms.RadioButton
    Friend WithEvents rad5mV As System.Windows.Forms.RadioButton
    Friend WithEvents grpOperationMode As System.Windows.Forms.GroupBox
    Friend WithEvents radSVID As System.Windows.Forms.RadioButton
    Friend WithEvents radPMBus As System.Windows.Forms.RadioButton
    Friend WithEvents grpVbootOptions As System.Windows.Forms.GroupBox
    Friend WithEvents radVbootReg As System.Windows.Forms.RadioButton
    Friend WithEvents radVBTPin As System.Windows.Forms.RadioButton
    Friend WithEvents grpResolutionOptions As System.Windows.Forms.GroupBox
    Friend WithEvents radResRegister As System.Windows.Forms.RadioButton
    Friend WithEvents radModePin As System.Windows.Forms.RadioButton
    Friend WithEvents rad625mV As System.Windows.Forms.RadioButton
    Friend WithEvents grpLoadlineRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rad50mOhm As System.Windows.Forms.RadioButton
    Friend WithEvents rad10mOhm As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudInductance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudLoadlineBandwidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbo625mV As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopZero As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radDEM As System.Windows.Forms.RadioButton
    Friend WithEvents radFCCM As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboAocpThreshSel As System.Windows.Forms.ComboBox
End Class
