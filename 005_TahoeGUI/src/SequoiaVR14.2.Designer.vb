Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.txtPsysExpAccuracy = New System.Windows.Forms.TextBox()
        Me.txtPsysPwrStateSup = New System.Windows.Forms.TextBox()
        Me.txtPsysExtCapacity = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.nudPsysIccInMax = New System.Windows.Forms.NumericUpDown()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.nudPsysCapacity = New System.Windows.Forms.NumericUpDown()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.nudPsysMaxPin = New System.Windows.Forms.NumericUpDown()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.timerSVIDTelemetry = New System.Windows.Forms.Timer(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.PanelcboLoopASvidSupport.SuspendLayout()
        Me.tbcLoopA.SuspendLayout()
        Me.tabLoopATelemetry.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.picLoopAVRSettled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopAThermalAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopAICCMaxError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopAParityError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopADataFrameError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopASvidSetting.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.PanelcboLoopAAlertAtVboot.SuspendLayout()
        Me.PanelcboLoopAPs4VrReady.SuspendLayout()
        Me.PanelcboLoopAVidDacHigh.SuspendLayout()
        Me.grpLoopAVR13HC.SuspendLayout()
        CType(Me.nudLoopAIccMaxAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPinMaxAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.PanelcboLoopAVIDTable.SuspendLayout()
        Me.PanelcboLoopAVoutMax.SuspendLayout()
        Me.PanelcboLoopAVboot.SuspendLayout()
        CType(Me.nudLoopAMaxVidOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVoutFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.PanelcboLoopAIccMaxAlert.SuspendLayout()
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVR13HC.SuspendLayout()
        Me.PanelcboLoopAPoutSource.SuspendLayout()
        Me.PanelcboLoopAIoutSource.SuspendLayout()
        Me.PanelcboLoopAVoutSource.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelcboLoopADefaultLockVid.SuspendLayout()
        Me.PanelcboLoopADefaultSetVid0v.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopACapability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopALotCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADateCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelcboLoopAProtocolID.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelcboLoopAIoutScaling.SuspendLayout()
        Me.PanelcboLoopAAllCallAddress.SuspendLayout()
        Me.PanelcboLoopASetVidFastBehavior.SuspendLayout()
        Me.PanelcboLoopASetVid0vBehavior.SuspendLayout()
        Me.PanelcboLoopASRSlow.SuspendLayout()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopASVIDEmulator.SuspendLayout()
        Me.PanelcboLoopAHcActive.SuspendLayout()
        CType(Me.nudLoopAPinAlertAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAI2CMultiVRConfig.SuspendLayout()
        Me.Panel1cboLoopAb3FastPsysLoopUses.SuspendLayout()
        Me.PanelcboLoopAb2FastPsysLoopUses.SuspendLayout()
        Me.PanelcboLoopALockVid.SuspendLayout()
        Me.PanelcboLoopASetVid0v.SuspendLayout()
        Me.pnlLoopAi2c.SuspendLayout()
        Me.PanelcboLoopANegvrenAct.SuspendLayout()
        Me.PanelcboLoopAPhshedAct.SuspendLayout()
        Me.PanelcboLoopAAllCallAct.SuspendLayout()
        Me.PanelcboLoopAI2CPowerState.SuspendLayout()
        Me.PanelcboLoopAI2CVoutMax.SuspendLayout()
        Me.PanelcboLoopAI2CSlewRateSlow.SuspendLayout()
        CType(Me.nudLoopAI2CVidOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopANoI2CWorkPoint.SuspendLayout()
        Me.grpBLoopAWPSlewRate.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.grpBLoopAWPVRSettlAlert.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp7.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp6.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp5.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp4.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp2.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp1.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp3.SuspendLayout()
        Me.pnlcboLoopAVRSetAlertWp0.SuspendLayout()
        Me.grpBLoopAWpSlewTT.SuspendLayout()
        Me.pnlcboLoopAWpTableOtp.SuspendLayout()
        Me.pnlcboLoopAWpDecayOtp.SuspendLayout()
        Me.pnlcboLoopAWpSlowOtp.SuspendLayout()
        Me.pnlcboLoopAWpFastOtp.SuspendLayout()
        Me.tabLoopAI2CWorkPoint.SuspendLayout()
        Me.pnlLoopAWp0.SuspendLayout()
        Me.PanelcboLoopAAlertWp0.SuspendLayout()
        Me.PanelcboLoopASlewRateWp0.SuspendLayout()
        Me.grpLoopAWp.SuspendLayout()
        Me.PanelcboLoopAWpTable.SuspendLayout()
        Me.PanelcboLoopAWpDecay.SuspendLayout()
        Me.PanelcboLoopAWpSlow.SuspendLayout()
        Me.PanelcboLoopAWpFast.SuspendLayout()
        Me.pnlLoopAWp7.SuspendLayout()
        Me.PanelcboLoopASlewRateWp7.SuspendLayout()
        Me.PanelcboLoopAAlertWp7.SuspendLayout()
        Me.pnlLoopAWp6.SuspendLayout()
        Me.PanelcboLoopAAlertWp6.SuspendLayout()
        Me.PanelcboLoopASlewRateWp6.SuspendLayout()
        Me.pnlLoopAWp5.SuspendLayout()
        Me.PanelcboLoopASlewRateWp5.SuspendLayout()
        Me.PanelcboLoopAAlertWp5.SuspendLayout()
        Me.pnlLoopAWp4.SuspendLayout()
        Me.PanelcboLoopASlewRateWp4.SuspendLayout()
        Me.PanelcboLoopAAlertWp4.SuspendLayout()
        Me.pnlLoopAWp1.SuspendLayout()
        Me.PanelcboLoopAAlertWp1.SuspendLayout()
        Me.PanelcboLoopASlewRateWp1.SuspendLayout()
        Me.pnlLoopAWp2.SuspendLayout()
        Me.PanelcboLoopAAlertWp2.SuspendLayout()
        Me.PanelcboLoopASlewRateWp2.SuspendLayout()
        Me.pnlLoopAWp3.SuspendLayout()
        Me.PanelcboLoopASlewRateWp3.SuspendLayout()
        Me.PanelcboLoopAAlertWp3.SuspendLayout()
        Me.tabLoopB.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.tbcLoopB.SuspendLayout()
        Me.tabLoopBTelemetry.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.picLoopBVRSettled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBThermalAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBICCMaxError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBParityError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBDataFrameError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBSvidSetting.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.grpLoopBVR13HC.SuspendLayout()
        CType(Me.nudLoopBIccMaxAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.nudLoopBMaxVidOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVoutFullScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.nudLoopBPinMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBSVIDEmulator.SuspendLayout()
        Me.PanelcboLoopBHcActive.SuspendLayout()
        CType(Me.nudLoopBPinAlertAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPinAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopBI2CMultiVRConfig.SuspendLayout()
        Me.PanelcboLoopBb3FastPsysLoopUses.SuspendLayout()
        Me.PanelcboLoopBb2FastPsysLoopUses.SuspendLayout()
        Me.PanelcboLoopBLockVid.SuspendLayout()
        Me.PanelcboLoopBSetVid0v.SuspendLayout()
        Me.pnlLoopBi2c.SuspendLayout()
        Me.PanelcboLoopBNegvrenAct.SuspendLayout()
        Me.PanelcboLoopBPhshedAct.SuspendLayout()
        Me.PanelcboLoopBAllCallAct.SuspendLayout()
        Me.Panel1cboLoopBAllCallAct.SuspendLayout()
        Me.PanelcboLoopBI2CVoutMax.SuspendLayout()
        Me.Panel1cboLoopBI2CSlewRateSlow.SuspendLayout()
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopBNoI2CWorkPoint.SuspendLayout()
        Me.grpBLoopBWPSlewRate.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.grpBLoopBWPVRSettlAlert.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.grpBLoopBWpSlewTT.SuspendLayout()
        Me.Panel44.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.Panel46.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.tabLoopBAlertWp0.SuspendLayout()
        Me.grpLoopBWp.SuspendLayout()
        Me.PanelcboLoopBWpTable.SuspendLayout()
        Me.PanelcboLoopBWpSlow.SuspendLayout()
        Me.PanelcboLoopBWpDecay.SuspendLayout()
        Me.PanelcboLoopBWpFast.SuspendLayout()
        Me.pnlLoopBWp3.SuspendLayout()
        Me.PanelcboLoopBAlertWp3.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp3.SuspendLayout()
        Me.pnlLoopBWp2.SuspendLayout()
        Me.PanelcboLoopBAlertWp2.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp2.SuspendLayout()
        Me.pnlLoopBWp1.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp1.SuspendLayout()
        Me.PanelcboLoopBAlertWp1.SuspendLayout()
        Me.pnlLoopBWp0.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp0.SuspendLayout()
        Me.PanelcboLoopBAlertWp0.SuspendLayout()
        Me.pnlLoopBWp5.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp5.SuspendLayout()
        Me.PanelcboLoopBAlertWp5.SuspendLayout()
        Me.pnlLoopBWp4.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp4.SuspendLayout()
        Me.PanelcboLoopBAlertWp4.SuspendLayout()
        Me.pnlLoopBWp7.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp7.SuspendLayout()
        Me.PanelcboLoopBAlertWp7.SuspendLayout()
        Me.pnlLoopBWp6.SuspendLayout()
        Me.PanelcboLoopBSlewRateWp6.SuspendLayout()
        Me.PanelcboLoopBAlertWp6.SuspendLayout()
        Me.tabSvidAddress.SuspendLayout()
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.SuspendLayout()
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.SuspendLayout()
        Me.PanelcboSVIDAddressSetting.SuspendLayout()
        Me.PanelcboLoopBAddressBase.SuspendLayout()
        Me.PanelcboLoopAAddressBase.SuspendLayout()
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.SuspendLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPsys.SuspendLayout()
        Me.PanelcboPsysResetCondition.SuspendLayout()
        Me.PanelcboPsysSource.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.pnlPsys.SuspendLayout()
        CType(Me.nudPsysAssertion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysWarning2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysDeassertion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysWarning1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysCritical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.PanelcboPsysPin.SuspendLayout()
        Me.PanelcboPsysIin.SuspendLayout()
        Me.PanelcboPsysVin.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.PanelcboPsysAllCallSelection.SuspendLayout()
        Me.PanelcboPsysProtocolID.SuspendLayout()
        CType(Me.nudPsysIccInMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysCapacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPsysMaxPin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Controls.Add(Me.tabSvidAddress)
        Me.tbcTopLevel.Controls.Add(Me.tabPsys)
        Me.tbcTopLevel.ItemSize = New System.Drawing.Size(55, 18)
        Me.tbcTopLevel.Location = New System.Drawing.Point(2, 3)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(892, 651)
        Me.tbcTopLevel.TabIndex = 3
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.PanelcboLoopASvidSupport)
        Me.tabLoopA.Controls.Add(Me.Label253)
        Me.tabLoopA.Controls.Add(Me.tbcLoopA)
        Me.tabLoopA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(884, 625)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'PanelcboLoopASvidSupport
        '
        Me.PanelcboLoopASvidSupport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASvidSupport.Controls.Add(Me.cboLoopASvidSupport)
        Me.PanelcboLoopASvidSupport.Location = New System.Drawing.Point(356, 7)
        Me.PanelcboLoopASvidSupport.Name = "PanelcboLoopASvidSupport"
        Me.PanelcboLoopASvidSupport.Size = New System.Drawing.Size(160, 23)
        Me.PanelcboLoopASvidSupport.TabIndex = 93
        '
        'cboLoopASvidSupport
        '
        Me.cboLoopASvidSupport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASvidSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASvidSupport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASvidSupport.FormattingEnabled = True
        Me.cboLoopASvidSupport.Items.AddRange(New Object() {"VR14", "VR13HC", "VR13", "IMVP9"})
        Me.cboLoopASvidSupport.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASvidSupport.Name = "cboLoopASvidSupport"
        Me.cboLoopASvidSupport.Size = New System.Drawing.Size(158, 21)
        Me.cboLoopASvidSupport.TabIndex = 58
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Location = New System.Drawing.Point(279, 11)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(72, 13)
        Me.Label253.TabIndex = 59
        Me.Label253.Text = "SVID Support"
        Me.Label253.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbcLoopA
        '
        Me.tbcLoopA.Controls.Add(Me.tabLoopATelemetry)
        Me.tbcLoopA.Controls.Add(Me.tabLoopASvidSetting)
        Me.tbcLoopA.Controls.Add(Me.tabLoopASVIDEmulator)
        Me.tbcLoopA.Controls.Add(Me.tabLoopANoI2CWorkPoint)
        Me.tbcLoopA.Controls.Add(Me.tabLoopAI2CWorkPoint)
        Me.tbcLoopA.Location = New System.Drawing.Point(5, 36)
        Me.tbcLoopA.Name = "tbcLoopA"
        Me.tbcLoopA.SelectedIndex = 0
        Me.tbcLoopA.Size = New System.Drawing.Size(876, 583)
        Me.tbcLoopA.TabIndex = 0
        '
        'tabLoopATelemetry
        '
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAManualVidUnitHex)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAManualVidHex)
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAManualVidUnit)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAManualVid)
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAManualVid)
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAVIDSetHex)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAVIDSetting31hHex)
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAVidSet31hUnit)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAVIDSetting31h)
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAVIDSetting31h)
        Me.tabLoopATelemetry.Controls.Add(Me.Label267)
        Me.tabLoopATelemetry.Controls.Add(Me.Label261)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAVoutHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label262)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAPoutHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label263)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAVout)
        Me.tabLoopATelemetry.Controls.Add(Me.Label264)
        Me.tabLoopATelemetry.Controls.Add(Me.Label265)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAPout)
        Me.tabLoopATelemetry.Controls.Add(Me.Label266)
        Me.tabLoopATelemetry.Controls.Add(Me.Label255)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAIinHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label256)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAVinHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label257)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAIin)
        Me.tabLoopATelemetry.Controls.Add(Me.Label258)
        Me.tabLoopATelemetry.Controls.Add(Me.Label259)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAVin)
        Me.tabLoopATelemetry.Controls.Add(Me.Label260)
        Me.tabLoopATelemetry.Controls.Add(Me.Label158)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAEnableToSvidReady)
        Me.tabLoopATelemetry.Controls.Add(Me.Label181)
        Me.tabLoopATelemetry.Controls.Add(Me.Label182)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopASRSlow)
        Me.tabLoopATelemetry.Controls.Add(Me.Label183)
        Me.tabLoopATelemetry.Controls.Add(Me.lblLoopAPinHEX)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAPinHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label184)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAIoutHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label185)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATemperatureHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label207)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAPin)
        Me.tabLoopATelemetry.Controls.Add(Me.Label208)
        Me.tabLoopATelemetry.Controls.Add(Me.Label209)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopAIout)
        Me.tabLoopATelemetry.Controls.Add(Me.Label218)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATemperatureZoneHex)
        Me.tabLoopATelemetry.Controls.Add(Me.Label224)
        Me.tabLoopATelemetry.Controls.Add(Me.Label225)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopATemperature)
        Me.tabLoopATelemetry.Controls.Add(Me.Label226)
        Me.tabLoopATelemetry.Controls.Add(Me.GroupBox10)
        Me.tabLoopATelemetry.Controls.Add(Me.txtLoopASVIDAddress)
        Me.tabLoopATelemetry.Controls.Add(Me.Label232)
        Me.tabLoopATelemetry.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopATelemetry.Name = "tabLoopATelemetry"
        Me.tabLoopATelemetry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopATelemetry.Size = New System.Drawing.Size(868, 557)
        Me.tabLoopATelemetry.TabIndex = 3
        Me.tabLoopATelemetry.Text = "Telemetry"
        Me.tabLoopATelemetry.UseVisualStyleBackColor = True
        '
        'lblLoopAManualVidUnitHex
        '
        Me.lblLoopAManualVidUnitHex.AutoSize = True
        Me.lblLoopAManualVidUnitHex.Location = New System.Drawing.Point(292, 353)
        Me.lblLoopAManualVidUnitHex.Name = "lblLoopAManualVidUnitHex"
        Me.lblLoopAManualVidUnitHex.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopAManualVidUnitHex.TabIndex = 82
        Me.lblLoopAManualVidUnitHex.Text = "HEX"
        '
        'txtLoopAManualVidHex
        '
        Me.txtLoopAManualVidHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAManualVidHex.Location = New System.Drawing.Point(254, 350)
        Me.txtLoopAManualVidHex.Name = "txtLoopAManualVidHex"
        Me.txtLoopAManualVidHex.ReadOnly = True
        Me.txtLoopAManualVidHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAManualVidHex.TabIndex = 79
        Me.txtLoopAManualVidHex.Text = "100"
        Me.txtLoopAManualVidHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAManualVidUnit
        '
        Me.lblLoopAManualVidUnit.AutoSize = True
        Me.lblLoopAManualVidUnit.Location = New System.Drawing.Point(219, 353)
        Me.lblLoopAManualVidUnit.Name = "lblLoopAManualVidUnit"
        Me.lblLoopAManualVidUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAManualVidUnit.TabIndex = 81
        Me.lblLoopAManualVidUnit.Text = "V"
        '
        'txtLoopAManualVid
        '
        Me.txtLoopAManualVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAManualVid.Location = New System.Drawing.Point(179, 350)
        Me.txtLoopAManualVid.Name = "txtLoopAManualVid"
        Me.txtLoopAManualVid.ReadOnly = True
        Me.txtLoopAManualVid.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAManualVid.TabIndex = 78
        Me.txtLoopAManualVid.Text = "0.000"
        Me.txtLoopAManualVid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAManualVid
        '
        Me.lblLoopAManualVid.AutoSize = True
        Me.lblLoopAManualVid.Location = New System.Drawing.Point(108, 353)
        Me.lblLoopAManualVid.Name = "lblLoopAManualVid"
        Me.lblLoopAManualVid.Size = New System.Drawing.Size(63, 13)
        Me.lblLoopAManualVid.TabIndex = 80
        Me.lblLoopAManualVid.Text = "Manual VID"
        Me.lblLoopAManualVid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAVIDSetHex
        '
        Me.lblLoopAVIDSetHex.AutoSize = True
        Me.lblLoopAVIDSetHex.Location = New System.Drawing.Point(292, 327)
        Me.lblLoopAVIDSetHex.Name = "lblLoopAVIDSetHex"
        Me.lblLoopAVIDSetHex.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopAVIDSetHex.TabIndex = 77
        Me.lblLoopAVIDSetHex.Text = "HEX"
        '
        'txtLoopAVIDSetting31hHex
        '
        Me.txtLoopAVIDSetting31hHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVIDSetting31hHex.Location = New System.Drawing.Point(254, 324)
        Me.txtLoopAVIDSetting31hHex.Name = "txtLoopAVIDSetting31hHex"
        Me.txtLoopAVIDSetting31hHex.ReadOnly = True
        Me.txtLoopAVIDSetting31hHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAVIDSetting31hHex.TabIndex = 74
        Me.txtLoopAVIDSetting31hHex.Text = "100"
        Me.txtLoopAVIDSetting31hHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAVidSet31hUnit
        '
        Me.lblLoopAVidSet31hUnit.AutoSize = True
        Me.lblLoopAVidSet31hUnit.Location = New System.Drawing.Point(219, 327)
        Me.lblLoopAVidSet31hUnit.Name = "lblLoopAVidSet31hUnit"
        Me.lblLoopAVidSet31hUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAVidSet31hUnit.TabIndex = 76
        Me.lblLoopAVidSet31hUnit.Text = "V"
        '
        'txtLoopAVIDSetting31h
        '
        Me.txtLoopAVIDSetting31h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVIDSetting31h.Location = New System.Drawing.Point(179, 324)
        Me.txtLoopAVIDSetting31h.Name = "txtLoopAVIDSetting31h"
        Me.txtLoopAVIDSetting31h.ReadOnly = True
        Me.txtLoopAVIDSetting31h.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAVIDSetting31h.TabIndex = 73
        Me.txtLoopAVIDSetting31h.Text = "0.000"
        Me.txtLoopAVIDSetting31h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAVIDSetting31h
        '
        Me.lblLoopAVIDSetting31h.AutoSize = True
        Me.lblLoopAVIDSetting31h.Location = New System.Drawing.Point(85, 327)
        Me.lblLoopAVIDSetting31h.Name = "lblLoopAVIDSetting31h"
        Me.lblLoopAVIDSetting31h.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopAVIDSetting31h.TabIndex = 75
        Me.lblLoopAVIDSetting31h.Text = "VID Setting (31h)"
        Me.lblLoopAVIDSetting31h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Location = New System.Drawing.Point(574, 294)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(29, 13)
        Me.Label267.TabIndex = 72
        Me.Label267.Text = "HEX"
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.Location = New System.Drawing.Point(292, 301)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(29, 13)
        Me.Label261.TabIndex = 71
        Me.Label261.Text = "HEX"
        '
        'txtLoopAVoutHex
        '
        Me.txtLoopAVoutHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVoutHex.Location = New System.Drawing.Point(254, 298)
        Me.txtLoopAVoutHex.Name = "txtLoopAVoutHex"
        Me.txtLoopAVoutHex.ReadOnly = True
        Me.txtLoopAVoutHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAVoutHex.TabIndex = 65
        Me.txtLoopAVoutHex.Text = "100"
        Me.txtLoopAVoutHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.Location = New System.Drawing.Point(649, 241)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(29, 13)
        Me.Label262.TabIndex = 70
        Me.Label262.Text = "HEX"
        '
        'txtLoopAPoutHex
        '
        Me.txtLoopAPoutHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPoutHex.Location = New System.Drawing.Point(611, 238)
        Me.txtLoopAPoutHex.Name = "txtLoopAPoutHex"
        Me.txtLoopAPoutHex.ReadOnly = True
        Me.txtLoopAPoutHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAPoutHex.TabIndex = 63
        Me.txtLoopAPoutHex.Text = "100"
        Me.txtLoopAPoutHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Location = New System.Drawing.Point(217, 301)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(14, 13)
        Me.Label263.TabIndex = 69
        Me.Label263.Text = "V"
        '
        'txtLoopAVout
        '
        Me.txtLoopAVout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVout.Location = New System.Drawing.Point(179, 298)
        Me.txtLoopAVout.Name = "txtLoopAVout"
        Me.txtLoopAVout.ReadOnly = True
        Me.txtLoopAVout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAVout.TabIndex = 64
        Me.txtLoopAVout.Text = "20"
        Me.txtLoopAVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label264
        '
        Me.Label264.Location = New System.Drawing.Point(81, 301)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(94, 13)
        Me.Label264.TabIndex = 68
        Me.Label264.Text = "Vout (16h)"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.Location = New System.Drawing.Point(574, 241)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(18, 13)
        Me.Label265.TabIndex = 67
        Me.Label265.Text = "W"
        '
        'txtLoopAPout
        '
        Me.txtLoopAPout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPout.Location = New System.Drawing.Point(536, 238)
        Me.txtLoopAPout.Name = "txtLoopAPout"
        Me.txtLoopAPout.ReadOnly = True
        Me.txtLoopAPout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAPout.TabIndex = 62
        Me.txtLoopAPout.Text = "20"
        Me.txtLoopAPout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label266
        '
        Me.Label266.Location = New System.Drawing.Point(438, 241)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(94, 13)
        Me.Label266.TabIndex = 66
        Me.Label266.Text = "PwrOut (18h)"
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.Location = New System.Drawing.Point(293, 246)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(29, 13)
        Me.Label255.TabIndex = 61
        Me.Label255.Text = "HEX"
        '
        'txtLoopAIinHex
        '
        Me.txtLoopAIinHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAIinHex.Location = New System.Drawing.Point(255, 243)
        Me.txtLoopAIinHex.Name = "txtLoopAIinHex"
        Me.txtLoopAIinHex.ReadOnly = True
        Me.txtLoopAIinHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAIinHex.TabIndex = 55
        Me.txtLoopAIinHex.Text = "100"
        Me.txtLoopAIinHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.Location = New System.Drawing.Point(293, 219)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(29, 13)
        Me.Label256.TabIndex = 60
        Me.Label256.Text = "HEX"
        '
        'txtLoopAVinHex
        '
        Me.txtLoopAVinHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVinHex.Location = New System.Drawing.Point(255, 216)
        Me.txtLoopAVinHex.Name = "txtLoopAVinHex"
        Me.txtLoopAVinHex.ReadOnly = True
        Me.txtLoopAVinHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAVinHex.TabIndex = 53
        Me.txtLoopAVinHex.Text = "100"
        Me.txtLoopAVinHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Location = New System.Drawing.Point(218, 246)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(14, 13)
        Me.Label257.TabIndex = 59
        Me.Label257.Text = "A"
        '
        'txtLoopAIin
        '
        Me.txtLoopAIin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAIin.Location = New System.Drawing.Point(180, 243)
        Me.txtLoopAIin.Name = "txtLoopAIin"
        Me.txtLoopAIin.ReadOnly = True
        Me.txtLoopAIin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAIin.TabIndex = 54
        Me.txtLoopAIin.Text = "20"
        Me.txtLoopAIin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label258
        '
        Me.Label258.Location = New System.Drawing.Point(82, 246)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(94, 13)
        Me.Label258.TabIndex = 58
        Me.Label258.Text = "Iin (19h)"
        Me.Label258.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Location = New System.Drawing.Point(218, 219)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(14, 13)
        Me.Label259.TabIndex = 57
        Me.Label259.Text = "V"
        '
        'txtLoopAVin
        '
        Me.txtLoopAVin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVin.Location = New System.Drawing.Point(180, 216)
        Me.txtLoopAVin.Name = "txtLoopAVin"
        Me.txtLoopAVin.ReadOnly = True
        Me.txtLoopAVin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAVin.TabIndex = 52
        Me.txtLoopAVin.Text = "20"
        Me.txtLoopAVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label260
        '
        Me.Label260.Location = New System.Drawing.Point(82, 219)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(94, 13)
        Me.Label260.TabIndex = 56
        Me.Label260.Text = "Vin (1Ah)"
        Me.Label260.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(573, 346)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(18, 13)
        Me.Label158.TabIndex = 51
        Me.Label158.Text = "us"
        '
        'txtLoopAEnableToSvidReady
        '
        Me.txtLoopAEnableToSvidReady.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAEnableToSvidReady.Location = New System.Drawing.Point(535, 343)
        Me.txtLoopAEnableToSvidReady.Name = "txtLoopAEnableToSvidReady"
        Me.txtLoopAEnableToSvidReady.ReadOnly = True
        Me.txtLoopAEnableToSvidReady.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAEnableToSvidReady.TabIndex = 41
        Me.txtLoopAEnableToSvidReady.Text = "100"
        Me.txtLoopAEnableToSvidReady.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(387, 346)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(143, 13)
        Me.Label181.TabIndex = 50
        Me.Label181.Text = "Enable to SVID Ready (2Dh)"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(573, 320)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(38, 13)
        Me.Label182.TabIndex = 49
        Me.Label182.Text = "mV/us"
        '
        'txtLoopASRSlow
        '
        Me.txtLoopASRSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASRSlow.Location = New System.Drawing.Point(535, 317)
        Me.txtLoopASRSlow.Name = "txtLoopASRSlow"
        Me.txtLoopASRSlow.ReadOnly = True
        Me.txtLoopASRSlow.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopASRSlow.TabIndex = 40
        Me.txtLoopASRSlow.Text = "10"
        Me.txtLoopASRSlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(454, 320)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(75, 13)
        Me.Label183.TabIndex = 48
        Me.Label183.Text = "SR-Slow (25h)"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAPinHEX
        '
        Me.lblLoopAPinHEX.AutoSize = True
        Me.lblLoopAPinHEX.Location = New System.Drawing.Point(293, 275)
        Me.lblLoopAPinHEX.Name = "lblLoopAPinHEX"
        Me.lblLoopAPinHEX.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopAPinHEX.TabIndex = 47
        Me.lblLoopAPinHEX.Text = "HEX"
        '
        'txtLoopAPinHex
        '
        Me.txtLoopAPinHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPinHex.Location = New System.Drawing.Point(255, 272)
        Me.txtLoopAPinHex.Name = "txtLoopAPinHex"
        Me.txtLoopAPinHex.ReadOnly = True
        Me.txtLoopAPinHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAPinHex.TabIndex = 38
        Me.txtLoopAPinHex.Text = "100"
        Me.txtLoopAPinHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(648, 215)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(29, 13)
        Me.Label184.TabIndex = 46
        Me.Label184.Text = "HEX"
        '
        'txtLoopAIoutHex
        '
        Me.txtLoopAIoutHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAIoutHex.Location = New System.Drawing.Point(610, 212)
        Me.txtLoopAIoutHex.Name = "txtLoopAIoutHex"
        Me.txtLoopAIoutHex.ReadOnly = True
        Me.txtLoopAIoutHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAIoutHex.TabIndex = 36
        Me.txtLoopAIoutHex.Text = "100"
        Me.txtLoopAIoutHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(648, 267)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(29, 13)
        Me.Label185.TabIndex = 45
        Me.Label185.Text = "HEX"
        '
        'txtLoopATemperatureHex
        '
        Me.txtLoopATemperatureHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATemperatureHex.Location = New System.Drawing.Point(610, 264)
        Me.txtLoopATemperatureHex.Name = "txtLoopATemperatureHex"
        Me.txtLoopATemperatureHex.ReadOnly = True
        Me.txtLoopATemperatureHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATemperatureHex.TabIndex = 31
        Me.txtLoopATemperatureHex.Text = "100"
        Me.txtLoopATemperatureHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Location = New System.Drawing.Point(218, 275)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(18, 13)
        Me.Label207.TabIndex = 44
        Me.Label207.Text = "W"
        '
        'txtLoopAPin
        '
        Me.txtLoopAPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPin.Location = New System.Drawing.Point(180, 272)
        Me.txtLoopAPin.Name = "txtLoopAPin"
        Me.txtLoopAPin.ReadOnly = True
        Me.txtLoopAPin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAPin.TabIndex = 37
        Me.txtLoopAPin.Text = "20"
        Me.txtLoopAPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label208
        '
        Me.Label208.Location = New System.Drawing.Point(82, 275)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(94, 13)
        Me.Label208.TabIndex = 43
        Me.Label208.Text = "PwrIn (1Bh)"
        Me.Label208.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Location = New System.Drawing.Point(573, 215)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(14, 13)
        Me.Label209.TabIndex = 42
        Me.Label209.Text = "A"
        '
        'txtLoopAIout
        '
        Me.txtLoopAIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAIout.Location = New System.Drawing.Point(535, 212)
        Me.txtLoopAIout.Name = "txtLoopAIout"
        Me.txtLoopAIout.ReadOnly = True
        Me.txtLoopAIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopAIout.TabIndex = 34
        Me.txtLoopAIout.Text = "20"
        Me.txtLoopAIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label218
        '
        Me.Label218.Location = New System.Drawing.Point(437, 215)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(94, 13)
        Me.Label218.TabIndex = 39
        Me.Label218.Text = "Iout (15h)"
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopATemperatureZoneHex
        '
        Me.txtLoopATemperatureZoneHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATemperatureZoneHex.Location = New System.Drawing.Point(535, 291)
        Me.txtLoopATemperatureZoneHex.Name = "txtLoopATemperatureZoneHex"
        Me.txtLoopATemperatureZoneHex.ReadOnly = True
        Me.txtLoopATemperatureZoneHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATemperatureZoneHex.TabIndex = 32
        Me.txtLoopATemperatureZoneHex.Text = "123"
        Me.txtLoopATemperatureZoneHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Location = New System.Drawing.Point(409, 294)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(122, 13)
        Me.Label224.TabIndex = 35
        Me.Label224.Text = "Temperature Zone (12h)"
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(573, 267)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(18, 13)
        Me.Label225.TabIndex = 33
        Me.Label225.Text = "°C"
        '
        'txtLoopATemperature
        '
        Me.txtLoopATemperature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATemperature.Location = New System.Drawing.Point(535, 264)
        Me.txtLoopATemperature.Name = "txtLoopATemperature"
        Me.txtLoopATemperature.ReadOnly = True
        Me.txtLoopATemperature.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopATemperature.TabIndex = 29
        Me.txtLoopATemperature.Text = "123"
        Me.txtLoopATemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Location = New System.Drawing.Point(437, 267)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(94, 13)
        Me.Label226.TabIndex = 30
        Me.Label226.Text = "Temperature (17h)"
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label227)
        Me.GroupBox10.Controls.Add(Me.picLoopAVRSettled)
        Me.GroupBox10.Controls.Add(Me.Label228)
        Me.GroupBox10.Controls.Add(Me.picLoopAThermalAlert)
        Me.GroupBox10.Controls.Add(Me.Label229)
        Me.GroupBox10.Controls.Add(Me.picLoopAICCMaxError)
        Me.GroupBox10.Controls.Add(Me.Label230)
        Me.GroupBox10.Controls.Add(Me.picLoopAParityError)
        Me.GroupBox10.Controls.Add(Me.Label231)
        Me.GroupBox10.Controls.Add(Me.picLoopADataFrameError)
        Me.GroupBox10.Location = New System.Drawing.Point(121, 79)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(350, 91)
        Me.GroupBox10.TabIndex = 28
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Status (11h, 10h)"
        '
        'Label227
        '
        Me.Label227.Location = New System.Drawing.Point(288, 58)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(50, 27)
        Me.Label227.TabIndex = 9
        Me.Label227.Text = "VR Settled"
        Me.Label227.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAVRSettled
        '
        Me.picLoopAVRSettled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAVRSettled.Location = New System.Drawing.Point(294, 19)
        Me.picLoopAVRSettled.Name = "picLoopAVRSettled"
        Me.picLoopAVRSettled.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAVRSettled.TabIndex = 8
        Me.picLoopAVRSettled.TabStop = False
        '
        'Label228
        '
        Me.Label228.Location = New System.Drawing.Point(213, 58)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(63, 27)
        Me.Label228.TabIndex = 7
        Me.Label228.Text = "Thermal Alert"
        Me.Label228.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAThermalAlert
        '
        Me.picLoopAThermalAlert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAThermalAlert.Location = New System.Drawing.Point(225, 19)
        Me.picLoopAThermalAlert.Name = "picLoopAThermalAlert"
        Me.picLoopAThermalAlert.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAThermalAlert.TabIndex = 6
        Me.picLoopAThermalAlert.TabStop = False
        '
        'Label229
        '
        Me.Label229.Location = New System.Drawing.Point(144, 58)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(63, 27)
        Me.Label229.TabIndex = 5
        Me.Label229.Text = "ICC Max Error"
        Me.Label229.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAICCMaxError
        '
        Me.picLoopAICCMaxError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAICCMaxError.Location = New System.Drawing.Point(156, 19)
        Me.picLoopAICCMaxError.Name = "picLoopAICCMaxError"
        Me.picLoopAICCMaxError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAICCMaxError.TabIndex = 4
        Me.picLoopAICCMaxError.TabStop = False
        '
        'Label230
        '
        Me.Label230.Location = New System.Drawing.Point(82, 58)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(50, 27)
        Me.Label230.TabIndex = 3
        Me.Label230.Text = "Parity Error"
        Me.Label230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopAParityError
        '
        Me.picLoopAParityError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAParityError.Location = New System.Drawing.Point(87, 19)
        Me.picLoopAParityError.Name = "picLoopAParityError"
        Me.picLoopAParityError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopAParityError.TabIndex = 2
        Me.picLoopAParityError.TabStop = False
        '
        'Label231
        '
        Me.Label231.Location = New System.Drawing.Point(1, 58)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(70, 27)
        Me.Label231.TabIndex = 1
        Me.Label231.Text = "Data Frame Error"
        Me.Label231.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopADataFrameError
        '
        Me.picLoopADataFrameError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopADataFrameError.Location = New System.Drawing.Point(18, 19)
        Me.picLoopADataFrameError.Name = "picLoopADataFrameError"
        Me.picLoopADataFrameError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopADataFrameError.TabIndex = 0
        Me.picLoopADataFrameError.TabStop = False
        '
        'txtLoopASVIDAddress
        '
        Me.txtLoopASVIDAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASVIDAddress.Location = New System.Drawing.Point(212, 37)
        Me.txtLoopASVIDAddress.Name = "txtLoopASVIDAddress"
        Me.txtLoopASVIDAddress.ReadOnly = True
        Me.txtLoopASVIDAddress.Size = New System.Drawing.Size(28, 20)
        Me.txtLoopASVIDAddress.TabIndex = 27
        Me.txtLoopASVIDAddress.Text = "A"
        Me.txtLoopASVIDAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Location = New System.Drawing.Point(133, 40)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(73, 13)
        Me.Label232.TabIndex = 26
        Me.Label232.Text = "SVID Address"
        '
        'tabLoopASvidSetting
        '
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox20)
        Me.tabLoopASvidSetting.Controls.Add(Me.grpLoopAVR13HC)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox16)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox6)
        Me.tabLoopASvidSetting.Controls.Add(Me.grpVR13HC)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox4)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox2)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox3)
        Me.tabLoopASvidSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopASvidSetting.Name = "tabLoopASvidSetting"
        Me.tabLoopASvidSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopASvidSetting.Size = New System.Drawing.Size(868, 557)
        Me.tabLoopASvidSetting.TabIndex = 1
        Me.tabLoopASvidSetting.Text = "Platform Performance & Identification Register       "
        Me.tabLoopASvidSetting.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.PanelcboLoopAAlertAtVboot)
        Me.GroupBox20.Controls.Add(Me.PanelcboLoopAPs4VrReady)
        Me.GroupBox20.Controls.Add(Me.chkLoopATestVbootEnable)
        Me.GroupBox20.Controls.Add(Me.PanelcboLoopAVidDacHigh)
        Me.GroupBox20.Controls.Add(Me.Label301)
        Me.GroupBox20.Controls.Add(Me.Label303)
        Me.GroupBox20.Controls.Add(Me.Label304)
        Me.GroupBox20.Location = New System.Drawing.Point(18, 335)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(272, 131)
        Me.GroupBox20.TabIndex = 92
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Misc"
        '
        'PanelcboLoopAAlertAtVboot
        '
        Me.PanelcboLoopAAlertAtVboot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertAtVboot.Controls.Add(Me.cboLoopAAlertAtVboot)
        Me.PanelcboLoopAAlertAtVboot.Location = New System.Drawing.Point(144, 46)
        Me.PanelcboLoopAAlertAtVboot.Name = "PanelcboLoopAAlertAtVboot"
        Me.PanelcboLoopAAlertAtVboot.Size = New System.Drawing.Size(105, 23)
        Me.PanelcboLoopAAlertAtVboot.TabIndex = 95
        '
        'cboLoopAAlertAtVboot
        '
        Me.cboLoopAAlertAtVboot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertAtVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertAtVboot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertAtVboot.FormattingEnabled = True
        Me.cboLoopAAlertAtVboot.Items.AddRange(New Object() {"Alert asserts", "No alert assertion"})
        Me.cboLoopAAlertAtVboot.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertAtVboot.Name = "cboLoopAAlertAtVboot"
        Me.cboLoopAAlertAtVboot.Size = New System.Drawing.Size(103, 21)
        Me.cboLoopAAlertAtVboot.TabIndex = 68
        '
        'PanelcboLoopAPs4VrReady
        '
        Me.PanelcboLoopAPs4VrReady.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAPs4VrReady.Controls.Add(Me.cboLoopAPs4VrReady)
        Me.PanelcboLoopAPs4VrReady.Location = New System.Drawing.Point(144, 77)
        Me.PanelcboLoopAPs4VrReady.Name = "PanelcboLoopAPs4VrReady"
        Me.PanelcboLoopAPs4VrReady.Size = New System.Drawing.Size(105, 23)
        Me.PanelcboLoopAPs4VrReady.TabIndex = 96
        '
        'cboLoopAPs4VrReady
        '
        Me.cboLoopAPs4VrReady.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAPs4VrReady.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPs4VrReady.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAPs4VrReady.FormattingEnabled = True
        Me.cboLoopAPs4VrReady.Items.AddRange(New Object() {"Assert", "De-assert"})
        Me.cboLoopAPs4VrReady.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAPs4VrReady.Name = "cboLoopAPs4VrReady"
        Me.cboLoopAPs4VrReady.Size = New System.Drawing.Size(103, 21)
        Me.cboLoopAPs4VrReady.TabIndex = 57
        '
        'chkLoopATestVbootEnable
        '
        Me.chkLoopATestVbootEnable.Location = New System.Drawing.Point(62, 101)
        Me.chkLoopATestVbootEnable.Name = "chkLoopATestVbootEnable"
        Me.chkLoopATestVbootEnable.Size = New System.Drawing.Size(120, 25)
        Me.chkLoopATestVbootEnable.TabIndex = 66
        Me.chkLoopATestVbootEnable.Text = "Test Vboot Enable"
        Me.chkLoopATestVbootEnable.UseVisualStyleBackColor = True
        '
        'PanelcboLoopAVidDacHigh
        '
        Me.PanelcboLoopAVidDacHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAVidDacHigh.Controls.Add(Me.cboLoopAVidDacHigh)
        Me.PanelcboLoopAVidDacHigh.Location = New System.Drawing.Point(144, 17)
        Me.PanelcboLoopAVidDacHigh.Name = "PanelcboLoopAVidDacHigh"
        Me.PanelcboLoopAVidDacHigh.Size = New System.Drawing.Size(105, 23)
        Me.PanelcboLoopAVidDacHigh.TabIndex = 95
        '
        'cboLoopAVidDacHigh
        '
        Me.cboLoopAVidDacHigh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVidDacHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVidDacHigh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVidDacHigh.FormattingEnabled = True
        Me.cboLoopAVidDacHigh.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboLoopAVidDacHigh.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVidDacHigh.Name = "cboLoopAVidDacHigh"
        Me.cboLoopAVidDacHigh.Size = New System.Drawing.Size(103, 21)
        Me.cboLoopAVidDacHigh.TabIndex = 67
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.Location = New System.Drawing.Point(13, 80)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(127, 13)
        Me.Label301.TabIndex = 58
        Me.Label301.Text = "PS4 VR_Ready Behavior"
        Me.Label301.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label303
        '
        Me.Label303.Location = New System.Drawing.Point(6, 21)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(134, 13)
        Me.Label303.TabIndex = 30
        Me.Label303.Text = "VID_DAC_HIGH Function"
        Me.Label303.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    End Sub

End Class
