Partial Class SierraBOutputSettings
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

    ''' <summary>
    ''' Creates the declared controls and places them: the Loop A and Loop B tabs, each with its
    ''' Vout, Vout protection and Iout protection pages, and each group, panel or control on the page
    ''' its name belongs to.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.cboLoopBAssertioninOnTime = New System.Windows.Forms.ComboBox()
        Me.cboLoopBAssertionFilter = New System.Windows.Forms.ComboBox()
        Me.nudLoopAPhaseFaultThreshold = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBPhaseFaultThreshold = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopACatFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboLoopBCatFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.pnlLoopAVidTable = New System.Windows.Forms.Panel()
        Me.pnlLoopBVidTable = New System.Windows.Forms.Panel()
        Me.pnlLoopAVboot = New System.Windows.Forms.Panel()
        Me.pnlLoopBVboot = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.tbcLoopB = New System.Windows.Forms.TabControl()
        Me.tabLoopBVout = New System.Windows.Forms.TabPage()
        Me.grpLoopBAVPSettings = New System.Windows.Forms.GroupBox()
        Me.nudLoopBLLSlopeUnit = New System.Windows.Forms.Label()
        Me.nudLoopBLoadlineSlope = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBLLOffset = New System.Windows.Forms.Label()
        Me.lblLoopBLLSlope = New System.Windows.Forms.Label()
        Me.cboLoopBVidTable = New System.Windows.Forms.ComboBox()
        Me.lblLoopBVIDTable = New System.Windows.Forms.Label()
        Me.tabLoopBVoutProtection = New System.Windows.Forms.TabPage()
        Me.cboLoopBDriverFaultReponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBDriverFaultReponse = New System.Windows.Forms.Label()
        Me.cboLoopBHssResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBHSSResponse = New System.Windows.Forms.Label()
        Me.grpLoopBOUVP = New System.Windows.Forms.GroupBox()
        Me.cboLoopBOuvpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOUVPResponse = New System.Windows.Forms.Label()
        Me.cboLoopBTrackingOuvpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopBTrackingOUVPThr = New System.Windows.Forms.Label()
        Me.cboLoopBFixedOuvpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopBFixedOUVPThr = New System.Windows.Forms.Label()
        Me.grpLoopBOOVP = New System.Windows.Forms.GroupBox()
        Me.cboLoopBOovpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOOVPResponse = New System.Windows.Forms.Label()
        Me.cboLoopBTrackingOovpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopBTrackingOOVPThr = New System.Windows.Forms.Label()
        Me.cboLoopBFixedOovpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopBFixedOOVPThr = New System.Windows.Forms.Label()
        Me.tabLoopBIoutProtection = New System.Windows.Forms.TabPage()
        Me.lblLoopBImaxDigitizedEdit = New System.Windows.Forms.Label()
        Me.txtLoopBImaxDigitized = New System.Windows.Forms.TextBox()
        Me.lblLoopBImaxDigitized = New System.Windows.Forms.Label()
        Me.lblLoopBImaxDigitizedUnit = New System.Windows.Forms.Label()
        Me.grpLoopBAvgOCWarning = New System.Windows.Forms.GroupBox()
        Me.nudLoopBOcWarningThr = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopBOcWarningTotalThr = New System.Windows.Forms.TextBox()
        Me.lblLoopBPS1OCWThr = New System.Windows.Forms.Label()
        Me.lblLoopBPS1OCWThrUnit = New System.Windows.Forms.Label()
        Me.lblLoopBPS0OCWThr = New System.Windows.Forms.Label()
        Me.grpLoopBAvgOCP = New System.Windows.Forms.GroupBox()
        Me.nudLoopBAvgOcpThr = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopBAvgOcpTotalThr = New System.Windows.Forms.TextBox()
        Me.lblLoopBAvgOcpTotalThr = New System.Windows.Forms.Label()
        Me.txtLoopBPS1OCPThrUnit = New System.Windows.Forms.Label()
        Me.cboLoopBAvgOcpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBPS0OCPThrResponse = New System.Windows.Forms.Label()
        Me.lblLoopBAvgOcpThr = New System.Windows.Forms.Label()
        Me.cboLoopBPhaseFaultResponse = New System.Windows.Forms.ComboBox()
        Me.grpLoopBNCL = New System.Windows.Forms.GroupBox()
        Me.chkLoopBNclThr = New System.Windows.Forms.CheckBox()
        Me.lblLoopBNCLThrUnit = New System.Windows.Forms.Label()
        Me.cboLoopBMinHiZNCP = New System.Windows.Forms.ComboBox()
        Me.lblLoopBMinHiZNCP = New System.Windows.Forms.Label()
        Me.lblLoopBNCLThr = New System.Windows.Forms.Label()
        Me.grpLoopBP2CL = New System.Windows.Forms.GroupBox()
        Me.cboLoopBP2clResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBP2CLResponse = New System.Windows.Forms.Label()
        Me.lblLoopBLEdit = New System.Windows.Forms.Label()
        Me.txtLoopBP2clInductance = New System.Windows.Forms.TextBox()
        Me.lblLoopBInductanceUnit = New System.Windows.Forms.Label()
        Me.cboLoopBP2clThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopBP2CLThr = New System.Windows.Forms.Label()
        Me.lblLoopBInductance = New System.Windows.Forms.Label()
        Me.grpLoopBInstOCP = New System.Windows.Forms.GroupBox()
        Me.nudLoopBInstOcpThr = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopBInstOcpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBResponse = New System.Windows.Forms.Label()
        Me.lblLoopBThr = New System.Windows.Forms.Label()
        Me.tbcLoopA = New System.Windows.Forms.TabControl()
        Me.tabVout = New System.Windows.Forms.TabPage()
        Me.grpLoopAAVPSettings = New System.Windows.Forms.GroupBox()
        Me.nudLoopALLSlopeUnit = New System.Windows.Forms.Label()
        Me.nudLoopALoadlineSlope = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopALLOffset = New System.Windows.Forms.Label()
        Me.lblLoopALLSlope = New System.Windows.Forms.Label()
        Me.cboLoopAVidTable = New System.Windows.Forms.ComboBox()
        Me.lblLoopAVIDTable = New System.Windows.Forms.Label()
        Me.tabVoutProtection = New System.Windows.Forms.TabPage()
        Me.cboLoopADriverFaultResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopADriverFaultReponse = New System.Windows.Forms.Label()
        Me.cboLoopAHssResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopAHSSResponse = New System.Windows.Forms.Label()
        Me.grpLoopAOUVP = New System.Windows.Forms.GroupBox()
        Me.cboLoopAOuvpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOUVPResponse = New System.Windows.Forms.Label()
        Me.cboLoopATrackingOuvpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopATrackingOUVPThr = New System.Windows.Forms.Label()
        Me.cboLoopAFixedOuvpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopAFixedOUVPThr = New System.Windows.Forms.Label()
        Me.grpLoopAOOVP = New System.Windows.Forms.GroupBox()
        Me.cboLoopAOovpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOOVPResponse = New System.Windows.Forms.Label()
        Me.cboLoopATrackingOovpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopATrackingOOVPThr = New System.Windows.Forms.Label()
        Me.cboLoopAFixedOovpThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopAFixedOOVPThr = New System.Windows.Forms.Label()
        Me.tabIoutProtection = New System.Windows.Forms.TabPage()
        Me.lblLoopAImaxDigitizedEdit = New System.Windows.Forms.Label()
        Me.txtLoopAImaxDigitized = New System.Windows.Forms.TextBox()
        Me.lblLoopAImaxDigitized = New System.Windows.Forms.Label()
        Me.lblLoopAImaxDigitizedUnit = New System.Windows.Forms.Label()
        Me.grpLoopAAvgOCWarning = New System.Windows.Forms.GroupBox()
        Me.nudLoopAOcWarningThr = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopAOcWarningTotalThr = New System.Windows.Forms.TextBox()
        Me.lblLoopAPS1OCWThr = New System.Windows.Forms.Label()
        Me.lblLoopAPS1OCWThrUnit = New System.Windows.Forms.Label()
        Me.lblLoopAOcWarningThr = New System.Windows.Forms.Label()
        Me.grpLoopAAvgOCP = New System.Windows.Forms.GroupBox()
        Me.nudLoopAAvgOcpThr = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPS0OCPThrUnit = New System.Windows.Forms.Label()
        Me.txtLoopAAvgOcpTotalThr = New System.Windows.Forms.TextBox()
        Me.lblLoopAPS1OCPThr = New System.Windows.Forms.Label()
        Me.cboLoopAAvgOcpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopAPS0OCPThrResponse = New System.Windows.Forms.Label()
        Me.lblLoopAPS0OCPThr = New System.Windows.Forms.Label()
        Me.cboLoopAPhaseFaultResponse = New System.Windows.Forms.ComboBox()
        Me.grpLoopANCL = New System.Windows.Forms.GroupBox()
        Me.chkLoopANclThr = New System.Windows.Forms.CheckBox()
        Me.lblLoopANCLThrUnit = New System.Windows.Forms.Label()
        Me.cboLoopANclMinHiZ = New System.Windows.Forms.ComboBox()
        Me.lblLoopAMinHiZNCP = New System.Windows.Forms.Label()
        Me.lblLoopANCLThr = New System.Windows.Forms.Label()
        Me.grpLoopAP2CL = New System.Windows.Forms.GroupBox()
        Me.cboLoopAP2clResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopAP2CLResponse = New System.Windows.Forms.Label()
        Me.lblLoopALEdit = New System.Windows.Forms.Label()
        Me.txtLoopAP2clInductance = New System.Windows.Forms.TextBox()
        Me.lblLoopAInductanceUnit = New System.Windows.Forms.Label()
        Me.cboLoopAP2CLThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopAP2CLThr = New System.Windows.Forms.Label()
        Me.lblLoopAInductance = New System.Windows.Forms.Label()
        Me.grpLoopAInstOCP = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudLoopAInstOcpThr = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopAInstOcpResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopAResponse = New System.Windows.Forms.Label()
        Me.lblLoopAThr = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkLoopBTrackingOuvpThr = New System.Windows.Forms.CheckBox()
        Me.chkLoopBFixedOuvpThr = New System.Windows.Forms.CheckBox()
        Me.chkLoopBTrackingOovpThr = New System.Windows.Forms.CheckBox()
        Me.chkLoopBFixedOovpThr = New System.Windows.Forms.CheckBox()
        Me.chkLoopATrackingOuvpThr = New System.Windows.Forms.CheckBox()
        Me.chkLoopAFixedOuvpThr = New System.Windows.Forms.CheckBox()
        Me.chkLoopATrackingOovpThr = New System.Windows.Forms.CheckBox()
        Me.nudLoopANclThreshold = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBNclThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLoopAInstOcpTotalThr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLoopBInstOcpTotalThr = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkLoopAFixedOovpThr = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboLoopASlowSR = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudLoopAFastSR = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboLoopBSlowSR = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudLoopBFastSR = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.grpLoopASlewRate = New System.Windows.Forms.GroupBox()
        Me.grpLoopBSlewRate = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLoopAVout = New System.Windows.Forms.TextBox()
        Me.nudLoopAVidCode = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nudLoopAOffset = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtLoopBVout = New System.Windows.Forms.TextBox()
        Me.lblLoopBVout = New System.Windows.Forms.Label()
        Me.nudLoopBVidCode = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.nudLoopBOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAVout = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblLoopAVidCode = New System.Windows.Forms.Label()
        Me.lblLoopAOffset = New System.Windows.Forms.Label()
        Me.lblLoopBVidCode = New System.Windows.Forms.Label()
        Me.lblLoopBOffset = New System.Windows.Forms.Label()
        Me.cboLoopAVboot = New System.Windows.Forms.ComboBox()
        Me.lblLoopAVboot = New System.Windows.Forms.Label()
        Me.nudLoopALoadlineOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnLoopAPMBus = New System.Windows.Forms.Button()
        Me.btnLoopBPMBus = New System.Windows.Forms.Button()
        Me.cboLoopBVboot = New System.Windows.Forms.ComboBox()
        Me.lblLoopBVboot = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nudLoopBLoadlineOffset = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopAAssertionMinOnTime = New System.Windows.Forms.ComboBox()
        Me.cboLoopAAssertionFilter = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.Name = "btnRefresh"
        Me.cboLoopBAssertioninOnTime.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopBAssertioninOnTime.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBAssertioninOnTime.Name = "cboLoopBAssertioninOnTime"
        Me.cboLoopBAssertioninOnTime.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.cboLoopBAssertionFilter.Location = New System.Drawing.Point(200, 20)
        Me.cboLoopBAssertionFilter.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBAssertionFilter.Name = "cboLoopBAssertionFilter"
        Me.nudLoopAPhaseFaultThreshold.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopAPhaseFaultThreshold.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopAPhaseFaultThreshold.Name = "nudLoopAPhaseFaultThreshold"
        Me.nudLoopBPhaseFaultThreshold.Location = New System.Drawing.Point(10, 46)
        Me.nudLoopBPhaseFaultThreshold.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBPhaseFaultThreshold.Name = "nudLoopBPhaseFaultThreshold"
        Me.cboLoopACatFaultResponse.Location = New System.Drawing.Point(200, 20)
        Me.cboLoopACatFaultResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopACatFaultResponse.Name = "cboLoopACatFaultResponse"
        Me.cboLoopACatFaultResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.Label37.Location = New System.Drawing.Point(10, 20)
        Me.Label37.Size = New System.Drawing.Size(180, 21)
        Me.Label37.Name = "Label37"
        Me.Label39.Location = New System.Drawing.Point(200, 20)
        Me.Label39.Size = New System.Drawing.Size(180, 21)
        Me.Label39.Name = "Label39"
        Me.cboLoopBCatFaultResponse.Location = New System.Drawing.Point(200, 46)
        Me.cboLoopBCatFaultResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBCatFaultResponse.Name = "cboLoopBCatFaultResponse"
        Me.cboLoopBCatFaultResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.Label38.Location = New System.Drawing.Point(10, 46)
        Me.Label38.Size = New System.Drawing.Size(180, 21)
        Me.Label38.Name = "Label38"
        Me.pnlLoopAVidTable.Location = New System.Drawing.Point(10, 246)
        Me.pnlLoopAVidTable.Size = New System.Drawing.Size(390, 40)
        Me.pnlLoopAVidTable.Name = "pnlLoopAVidTable"
        Me.pnlLoopBVidTable.Location = New System.Drawing.Point(10, 246)
        Me.pnlLoopBVidTable.Size = New System.Drawing.Size(390, 40)
        Me.pnlLoopBVidTable.Name = "pnlLoopBVidTable"
        Me.pnlLoopAVboot.Location = New System.Drawing.Point(410, 246)
        Me.pnlLoopAVboot.Size = New System.Drawing.Size(390, 40)
        Me.pnlLoopAVboot.Name = "pnlLoopAVboot"
        Me.pnlLoopBVboot.Location = New System.Drawing.Point(410, 246)
        Me.pnlLoopBVboot.Size = New System.Drawing.Size(390, 40)
        Me.pnlLoopBVboot.Name = "pnlLoopBVboot"
        Me.GroupBox3.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox3.Size = New System.Drawing.Size(390, 208)
        Me.GroupBox3.Text = "Group Box3"
        Me.GroupBox3.Name = "GroupBox3"
        Me.Label40.Location = New System.Drawing.Point(200, 46)
        Me.Label40.Size = New System.Drawing.Size(180, 21)
        Me.Label40.Name = "Label40"
        Me.Label41.Location = New System.Drawing.Point(10, 72)
        Me.Label41.Size = New System.Drawing.Size(180, 21)
        Me.Label41.Name = "Label41"
        Me.Label42.Location = New System.Drawing.Point(200, 72)
        Me.Label42.Size = New System.Drawing.Size(180, 21)
        Me.Label42.Name = "Label42"
        Me.GroupBox4.Location = New System.Drawing.Point(10, 292)
        Me.GroupBox4.Size = New System.Drawing.Size(390, 26)
        Me.GroupBox4.Text = "Group Box4"
        Me.GroupBox4.Name = "GroupBox4"
        Me.Label33.Location = New System.Drawing.Point(10, 98)
        Me.Label33.Size = New System.Drawing.Size(180, 21)
        Me.Label33.Name = "Label33"
        Me.Label34.Location = New System.Drawing.Point(200, 98)
        Me.Label34.Size = New System.Drawing.Size(180, 21)
        Me.Label34.Name = "Label34"
        Me.Label43.Location = New System.Drawing.Point(10, 124)
        Me.Label43.Size = New System.Drawing.Size(180, 21)
        Me.Label43.Name = "Label43"
        Me.Label29.Location = New System.Drawing.Point(200, 124)
        Me.Label29.Size = New System.Drawing.Size(180, 21)
        Me.Label29.Name = "Label29"
        Me.Label35.Location = New System.Drawing.Point(10, 150)
        Me.Label35.Size = New System.Drawing.Size(180, 21)
        Me.Label35.Name = "Label35"
        Me.Label44.Location = New System.Drawing.Point(200, 150)
        Me.Label44.Size = New System.Drawing.Size(180, 21)
        Me.Label44.Name = "Label44"
        Me.Label45.Location = New System.Drawing.Point(10, 176)
        Me.Label45.Size = New System.Drawing.Size(180, 21)
        Me.Label45.Name = "Label45"
        Me.btnHelp.Text = "Help"
        Me.btnHelp.Name = "btnHelp"
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.grpLoopBAVPSettings.Location = New System.Drawing.Point(410, 292)
        Me.grpLoopBAVPSettings.Size = New System.Drawing.Size(390, 52)
        Me.grpLoopBAVPSettings.Text = "AVPSettings"
        Me.grpLoopBAVPSettings.Name = "grpLoopBAVPSettings"
        Me.nudLoopBLLSlopeUnit.Location = New System.Drawing.Point(10, 8)
        Me.nudLoopBLLSlopeUnit.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBLLSlopeUnit.Name = "nudLoopBLLSlopeUnit"
        Me.nudLoopBLoadlineSlope.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopBLoadlineSlope.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBLoadlineSlope.Name = "nudLoopBLoadlineSlope"
        Me.lblLoopBLLOffset.Location = New System.Drawing.Point(200, 8)
        Me.lblLoopBLLOffset.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBLLOffset.Text = "LLOffset"
        Me.lblLoopBLLOffset.Name = "lblLoopBLLOffset"
        Me.lblLoopBLLSlope.Location = New System.Drawing.Point(10, 34)
        Me.lblLoopBLLSlope.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBLLSlope.Text = "LLSlope"
        Me.lblLoopBLLSlope.Name = "lblLoopBLLSlope"
        Me.cboLoopBVidTable.Location = New System.Drawing.Point(10, 8)
        Me.cboLoopBVidTable.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBVidTable.Name = "cboLoopBVidTable"
        Me.lblLoopBVIDTable.Location = New System.Drawing.Point(200, 8)
        Me.lblLoopBVIDTable.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBVIDTable.Text = "VIDTable"
        Me.lblLoopBVIDTable.Name = "lblLoopBVIDTable"
        Me.cboLoopBDriverFaultReponse.Location = New System.Drawing.Point(10, 72)
        Me.cboLoopBDriverFaultReponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBDriverFaultReponse.Name = "cboLoopBDriverFaultReponse"
        Me.cboLoopBDriverFaultReponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopBDriverFaultReponse.Location = New System.Drawing.Point(200, 72)
        Me.lblLoopBDriverFaultReponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBDriverFaultReponse.Text = "Driver Fault Reponse"
        Me.lblLoopBDriverFaultReponse.Name = "lblLoopBDriverFaultReponse"
        Me.cboLoopBHssResponse.Location = New System.Drawing.Point(10, 98)
        Me.cboLoopBHssResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBHssResponse.Name = "cboLoopBHssResponse"
        Me.cboLoopBHssResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopBHSSResponse.Location = New System.Drawing.Point(200, 98)
        Me.lblLoopBHSSResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBHSSResponse.Text = "HSSResponse"
        Me.lblLoopBHSSResponse.Name = "lblLoopBHSSResponse"
        Me.grpLoopBOUVP.Location = New System.Drawing.Point(10, 12)
        Me.grpLoopBOUVP.Size = New System.Drawing.Size(390, 130)
        Me.grpLoopBOUVP.Text = "OUVP"
        Me.grpLoopBOUVP.Name = "grpLoopBOUVP"
        Me.cboLoopBOuvpResponse.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopBOuvpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBOuvpResponse.Name = "cboLoopBOuvpResponse"
        Me.cboLoopBOuvpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopBOUVPResponse.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopBOUVPResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBOUVPResponse.Text = "OUVPResponse"
        Me.lblLoopBOUVPResponse.Name = "lblLoopBOUVPResponse"
        Me.cboLoopBTrackingOuvpThr.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopBTrackingOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBTrackingOuvpThr.Name = "cboLoopBTrackingOuvpThr"
        Me.cboLoopBTrackingOuvpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopBTrackingOUVPThr.Location = New System.Drawing.Point(200, 46)
        Me.lblLoopBTrackingOUVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBTrackingOUVPThr.Text = "Tracking OUVPThr"
        Me.lblLoopBTrackingOUVPThr.Name = "lblLoopBTrackingOUVPThr"
        Me.cboLoopBFixedOuvpThr.Location = New System.Drawing.Point(10, 72)
        Me.cboLoopBFixedOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBFixedOuvpThr.Name = "cboLoopBFixedOuvpThr"
        Me.cboLoopBFixedOuvpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopBFixedOUVPThr.Location = New System.Drawing.Point(200, 72)
        Me.lblLoopBFixedOUVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBFixedOUVPThr.Text = "Fixed OUVPThr"
        Me.lblLoopBFixedOUVPThr.Name = "lblLoopBFixedOUVPThr"
        Me.grpLoopBOOVP.Location = New System.Drawing.Point(410, 12)
        Me.grpLoopBOOVP.Size = New System.Drawing.Size(390, 130)
        Me.grpLoopBOOVP.Text = "OOVP"
        Me.grpLoopBOOVP.Name = "grpLoopBOOVP"
        Me.cboLoopBOovpResponse.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopBOovpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBOovpResponse.Name = "cboLoopBOovpResponse"
        Me.cboLoopBOovpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopBOOVPResponse.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopBOOVPResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBOOVPResponse.Text = "OOVPResponse"
        Me.lblLoopBOOVPResponse.Name = "lblLoopBOOVPResponse"
        Me.cboLoopBTrackingOovpThr.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopBTrackingOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBTrackingOovpThr.Name = "cboLoopBTrackingOovpThr"
        Me.cboLoopBTrackingOovpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopBTrackingOOVPThr.Location = New System.Drawing.Point(200, 46)
        Me.lblLoopBTrackingOOVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBTrackingOOVPThr.Text = "Tracking OOVPThr"
        Me.lblLoopBTrackingOOVPThr.Name = "lblLoopBTrackingOOVPThr"
        Me.cboLoopBFixedOovpThr.Location = New System.Drawing.Point(10, 72)
        Me.cboLoopBFixedOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBFixedOovpThr.Name = "cboLoopBFixedOovpThr"
        Me.cboLoopBFixedOovpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopBFixedOOVPThr.Location = New System.Drawing.Point(200, 72)
        Me.lblLoopBFixedOOVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBFixedOOVPThr.Text = "Fixed OOVPThr"
        Me.lblLoopBFixedOOVPThr.Name = "lblLoopBFixedOOVPThr"
        Me.lblLoopBImaxDigitizedEdit.Location = New System.Drawing.Point(10, 124)
        Me.lblLoopBImaxDigitizedEdit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBImaxDigitizedEdit.Text = "Imax Digitized Edit"
        Me.lblLoopBImaxDigitizedEdit.Name = "lblLoopBImaxDigitizedEdit"
        Me.txtLoopBImaxDigitized.Location = New System.Drawing.Point(200, 124)
        Me.txtLoopBImaxDigitized.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopBImaxDigitized.Name = "txtLoopBImaxDigitized"
        Me.lblLoopBImaxDigitized.Location = New System.Drawing.Point(10, 150)
        Me.lblLoopBImaxDigitized.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBImaxDigitized.Text = "Imax Digitized"
        Me.lblLoopBImaxDigitized.Name = "lblLoopBImaxDigitized"
        Me.lblLoopBImaxDigitizedUnit.Location = New System.Drawing.Point(200, 150)
        Me.lblLoopBImaxDigitizedUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBImaxDigitizedUnit.Text = "Imax Digitized Unit"
        Me.lblLoopBImaxDigitizedUnit.Name = "lblLoopBImaxDigitizedUnit"
        Me.grpLoopBAvgOCWarning.Location = New System.Drawing.Point(410, 12)
        Me.grpLoopBAvgOCWarning.Size = New System.Drawing.Size(390, 52)
        Me.grpLoopBAvgOCWarning.Text = "Avg OCWarning"
        Me.grpLoopBAvgOCWarning.Name = "grpLoopBAvgOCWarning"
        Me.nudLoopBOcWarningThr.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopBOcWarningThr.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBOcWarningThr.Name = "nudLoopBOcWarningThr"
        Me.txtLoopBOcWarningTotalThr.Location = New System.Drawing.Point(200, 20)
        Me.txtLoopBOcWarningTotalThr.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopBOcWarningTotalThr.Name = "txtLoopBOcWarningTotalThr"
        Me.lblLoopBPS1OCWThr.Location = New System.Drawing.Point(200, 34)
        Me.lblLoopBPS1OCWThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBPS1OCWThr.Text = "PS1 OCWThr"
        Me.lblLoopBPS1OCWThr.Name = "lblLoopBPS1OCWThr"
        Me.lblLoopBPS1OCWThrUnit.Location = New System.Drawing.Point(10, 60)
        Me.lblLoopBPS1OCWThrUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBPS1OCWThrUnit.Text = "PS1 OCWThr Unit"
        Me.lblLoopBPS1OCWThrUnit.Name = "lblLoopBPS1OCWThrUnit"
        Me.lblLoopBPS0OCWThr.Location = New System.Drawing.Point(200, 60)
        Me.lblLoopBPS0OCWThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBPS0OCWThr.Text = "PS0 OCWThr"
        Me.lblLoopBPS0OCWThr.Name = "lblLoopBPS0OCWThr"
        Me.grpLoopBAvgOCP.Location = New System.Drawing.Point(410, 70)
        Me.grpLoopBAvgOCP.Size = New System.Drawing.Size(390, 104)
        Me.grpLoopBAvgOCP.Text = "Avg OCP"
        Me.grpLoopBAvgOCP.Name = "grpLoopBAvgOCP"
        Me.nudLoopBAvgOcpThr.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopBAvgOcpThr.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBAvgOcpThr.Name = "nudLoopBAvgOcpThr"
        Me.txtLoopBAvgOcpTotalThr.Location = New System.Drawing.Point(200, 20)
        Me.txtLoopBAvgOcpTotalThr.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopBAvgOcpTotalThr.Name = "txtLoopBAvgOcpTotalThr"
        Me.lblLoopBAvgOcpTotalThr.Location = New System.Drawing.Point(10, 46)
        Me.lblLoopBAvgOcpTotalThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBAvgOcpTotalThr.Text = "Avg Ocp Total Thr"
        Me.lblLoopBAvgOcpTotalThr.Name = "lblLoopBAvgOcpTotalThr"
        Me.txtLoopBPS1OCPThrUnit.Location = New System.Drawing.Point(10, 86)
        Me.txtLoopBPS1OCPThrUnit.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopBPS1OCPThrUnit.Name = "txtLoopBPS1OCPThrUnit"
        Me.cboLoopBAvgOcpResponse.Location = New System.Drawing.Point(200, 46)
        Me.cboLoopBAvgOcpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBAvgOcpResponse.Name = "cboLoopBAvgOcpResponse"
        Me.cboLoopBAvgOcpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopBPS0OCPThrResponse.Location = New System.Drawing.Point(200, 86)
        Me.lblLoopBPS0OCPThrResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBPS0OCPThrResponse.Text = "PS0 OCPThr Response"
        Me.lblLoopBPS0OCPThrResponse.Name = "lblLoopBPS0OCPThrResponse"
        Me.lblLoopBAvgOcpThr.Location = New System.Drawing.Point(10, 72)
        Me.lblLoopBAvgOcpThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBAvgOcpThr.Text = "Avg Ocp Thr"
        Me.lblLoopBAvgOcpThr.Name = "lblLoopBAvgOcpThr"
        Me.cboLoopBPhaseFaultResponse.Location = New System.Drawing.Point(10, 176)
        Me.cboLoopBPhaseFaultResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBPhaseFaultResponse.Name = "cboLoopBPhaseFaultResponse"
        Me.cboLoopBPhaseFaultResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.grpLoopBNCL.Location = New System.Drawing.Point(410, 180)
        Me.grpLoopBNCL.Size = New System.Drawing.Size(390, 104)
        Me.grpLoopBNCL.Text = "NCL"
        Me.grpLoopBNCL.Name = "grpLoopBNCL"
        Me.chkLoopBNclThr.Location = New System.Drawing.Point(10, 20)
        Me.chkLoopBNclThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopBNclThr.Text = "Ncl Thr"
        Me.chkLoopBNclThr.Name = "chkLoopBNclThr"
        Me.lblLoopBNCLThrUnit.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopBNCLThrUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBNCLThrUnit.Text = "NCLThr Unit"
        Me.lblLoopBNCLThrUnit.Name = "lblLoopBNCLThrUnit"
        Me.cboLoopBMinHiZNCP.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopBMinHiZNCP.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBMinHiZNCP.Name = "cboLoopBMinHiZNCP"
        Me.cboLoopBMinHiZNCP.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopBMinHiZNCP.Location = New System.Drawing.Point(200, 46)
        Me.lblLoopBMinHiZNCP.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBMinHiZNCP.Text = "Min Hi ZNCP"
        Me.lblLoopBMinHiZNCP.Name = "lblLoopBMinHiZNCP"
        Me.lblLoopBNCLThr.Location = New System.Drawing.Point(10, 72)
        Me.lblLoopBNCLThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBNCLThr.Text = "NCLThr"
        Me.lblLoopBNCLThr.Name = "lblLoopBNCLThr"
        Me.grpLoopBP2CL.Location = New System.Drawing.Point(10, 226)
        Me.grpLoopBP2CL.Size = New System.Drawing.Size(390, 130)
        Me.grpLoopBP2CL.Text = "P2 CL"
        Me.grpLoopBP2CL.Name = "grpLoopBP2CL"
        Me.cboLoopBP2clResponse.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopBP2clResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBP2clResponse.Name = "cboLoopBP2clResponse"
        Me.cboLoopBP2clResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopBP2CLResponse.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopBP2CLResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBP2CLResponse.Text = "P2 CLResponse"
        Me.lblLoopBP2CLResponse.Name = "lblLoopBP2CLResponse"
        Me.lblLoopBLEdit.Location = New System.Drawing.Point(10, 46)
        Me.lblLoopBLEdit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBLEdit.Text = "LEdit"
        Me.lblLoopBLEdit.Name = "lblLoopBLEdit"
        Me.txtLoopBP2clInductance.Location = New System.Drawing.Point(200, 46)
        Me.txtLoopBP2clInductance.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopBP2clInductance.Name = "txtLoopBP2clInductance"
        Me.lblLoopBInductanceUnit.Location = New System.Drawing.Point(10, 72)
        Me.lblLoopBInductanceUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBInductanceUnit.Text = "Inductance Unit"
        Me.lblLoopBInductanceUnit.Name = "lblLoopBInductanceUnit"
        Me.cboLoopBP2clThr.Location = New System.Drawing.Point(200, 72)
        Me.cboLoopBP2clThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBP2clThr.Name = "cboLoopBP2clThr"
        Me.cboLoopBP2clThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopBP2CLThr.Location = New System.Drawing.Point(10, 98)
        Me.lblLoopBP2CLThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBP2CLThr.Text = "P2 CLThr"
        Me.lblLoopBP2CLThr.Name = "lblLoopBP2CLThr"
        Me.lblLoopBInductance.Location = New System.Drawing.Point(200, 98)
        Me.lblLoopBInductance.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBInductance.Text = "Inductance"
        Me.lblLoopBInductance.Name = "lblLoopBInductance"
        Me.grpLoopBInstOCP.Location = New System.Drawing.Point(410, 290)
        Me.grpLoopBInstOCP.Size = New System.Drawing.Size(390, 78)
        Me.grpLoopBInstOCP.Text = "Inst OCP"
        Me.grpLoopBInstOCP.Name = "grpLoopBInstOCP"
        Me.nudLoopBInstOcpThr.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopBInstOcpThr.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBInstOcpThr.Name = "nudLoopBInstOcpThr"
        Me.cboLoopBInstOcpResponse.Location = New System.Drawing.Point(200, 20)
        Me.cboLoopBInstOcpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBInstOcpResponse.Name = "cboLoopBInstOcpResponse"
        Me.cboLoopBInstOcpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopBResponse.Location = New System.Drawing.Point(10, 112)
        Me.lblLoopBResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBResponse.Text = "Response"
        Me.lblLoopBResponse.Name = "lblLoopBResponse"
        Me.lblLoopBThr.Location = New System.Drawing.Point(200, 112)
        Me.lblLoopBThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBThr.Text = "Thr"
        Me.lblLoopBThr.Name = "lblLoopBThr"
        Me.tbcLoopA.Name = "tbcLoopA"
        Me.grpLoopAAVPSettings.Location = New System.Drawing.Point(10, 292)
        Me.grpLoopAAVPSettings.Size = New System.Drawing.Size(390, 52)
        Me.grpLoopAAVPSettings.Text = "AVPSettings"
        Me.grpLoopAAVPSettings.Name = "grpLoopAAVPSettings"
        Me.nudLoopALLSlopeUnit.Location = New System.Drawing.Point(10, 8)
        Me.nudLoopALLSlopeUnit.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopALLSlopeUnit.Name = "nudLoopALLSlopeUnit"
        Me.nudLoopALoadlineSlope.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopALoadlineSlope.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopALoadlineSlope.Name = "nudLoopALoadlineSlope"
        Me.lblLoopALLOffset.Location = New System.Drawing.Point(200, 8)
        Me.lblLoopALLOffset.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopALLOffset.Text = "LLOffset"
        Me.lblLoopALLOffset.Name = "lblLoopALLOffset"
        Me.lblLoopALLSlope.Location = New System.Drawing.Point(10, 34)
        Me.lblLoopALLSlope.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopALLSlope.Text = "LLSlope"
        Me.lblLoopALLSlope.Name = "lblLoopALLSlope"
        Me.cboLoopAVidTable.Location = New System.Drawing.Point(10, 8)
        Me.cboLoopAVidTable.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAVidTable.Name = "cboLoopAVidTable"
        Me.lblLoopAVIDTable.Location = New System.Drawing.Point(200, 8)
        Me.lblLoopAVIDTable.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAVIDTable.Text = "VIDTable"
        Me.lblLoopAVIDTable.Name = "lblLoopAVIDTable"
        Me.cboLoopADriverFaultResponse.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopADriverFaultResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopADriverFaultResponse.Name = "cboLoopADriverFaultResponse"
        Me.cboLoopADriverFaultResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopADriverFaultReponse.Location = New System.Drawing.Point(200, 46)
        Me.lblLoopADriverFaultReponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopADriverFaultReponse.Text = "Driver Fault Reponse"
        Me.lblLoopADriverFaultReponse.Name = "lblLoopADriverFaultReponse"
        Me.cboLoopAHssResponse.Location = New System.Drawing.Point(10, 72)
        Me.cboLoopAHssResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAHssResponse.Name = "cboLoopAHssResponse"
        Me.cboLoopAHssResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopAHSSResponse.Location = New System.Drawing.Point(200, 72)
        Me.lblLoopAHSSResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAHSSResponse.Text = "HSSResponse"
        Me.lblLoopAHSSResponse.Name = "lblLoopAHSSResponse"
        Me.grpLoopAOUVP.Location = New System.Drawing.Point(10, 12)
        Me.grpLoopAOUVP.Size = New System.Drawing.Size(390, 130)
        Me.grpLoopAOUVP.Text = "OUVP"
        Me.grpLoopAOUVP.Name = "grpLoopAOUVP"
        Me.cboLoopAOuvpResponse.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopAOuvpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAOuvpResponse.Name = "cboLoopAOuvpResponse"
        Me.cboLoopAOuvpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopAOUVPResponse.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopAOUVPResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAOUVPResponse.Text = "OUVPResponse"
        Me.lblLoopAOUVPResponse.Name = "lblLoopAOUVPResponse"
        Me.cboLoopATrackingOuvpThr.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopATrackingOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopATrackingOuvpThr.Name = "cboLoopATrackingOuvpThr"
        Me.cboLoopATrackingOuvpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopATrackingOUVPThr.Location = New System.Drawing.Point(200, 46)
        Me.lblLoopATrackingOUVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopATrackingOUVPThr.Text = "Tracking OUVPThr"
        Me.lblLoopATrackingOUVPThr.Name = "lblLoopATrackingOUVPThr"
        Me.cboLoopAFixedOuvpThr.Location = New System.Drawing.Point(10, 72)
        Me.cboLoopAFixedOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAFixedOuvpThr.Name = "cboLoopAFixedOuvpThr"
        Me.cboLoopAFixedOuvpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopAFixedOUVPThr.Location = New System.Drawing.Point(200, 72)
        Me.lblLoopAFixedOUVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAFixedOUVPThr.Text = "Fixed OUVPThr"
        Me.lblLoopAFixedOUVPThr.Name = "lblLoopAFixedOUVPThr"
        Me.grpLoopAOOVP.Location = New System.Drawing.Point(410, 12)
        Me.grpLoopAOOVP.Size = New System.Drawing.Size(390, 130)
        Me.grpLoopAOOVP.Text = "OOVP"
        Me.grpLoopAOOVP.Name = "grpLoopAOOVP"
        Me.cboLoopAOovpResponse.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopAOovpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAOovpResponse.Name = "cboLoopAOovpResponse"
        Me.cboLoopAOovpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopAOOVPResponse.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopAOOVPResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAOOVPResponse.Text = "OOVPResponse"
        Me.lblLoopAOOVPResponse.Name = "lblLoopAOOVPResponse"
        Me.cboLoopATrackingOovpThr.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopATrackingOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopATrackingOovpThr.Name = "cboLoopATrackingOovpThr"
        Me.cboLoopATrackingOovpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopATrackingOOVPThr.Location = New System.Drawing.Point(200, 46)
        Me.lblLoopATrackingOOVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopATrackingOOVPThr.Text = "Tracking OOVPThr"
        Me.lblLoopATrackingOOVPThr.Name = "lblLoopATrackingOOVPThr"
        Me.cboLoopAFixedOovpThr.Location = New System.Drawing.Point(10, 72)
        Me.cboLoopAFixedOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAFixedOovpThr.Name = "cboLoopAFixedOovpThr"
        Me.cboLoopAFixedOovpThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopAFixedOOVPThr.Location = New System.Drawing.Point(200, 72)
        Me.lblLoopAFixedOOVPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAFixedOOVPThr.Text = "Fixed OOVPThr"
        Me.lblLoopAFixedOOVPThr.Name = "lblLoopAFixedOOVPThr"
        Me.lblLoopAImaxDigitizedEdit.Location = New System.Drawing.Point(10, 98)
        Me.lblLoopAImaxDigitizedEdit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAImaxDigitizedEdit.Text = "Imax Digitized Edit"
        Me.lblLoopAImaxDigitizedEdit.Name = "lblLoopAImaxDigitizedEdit"
        Me.txtLoopAImaxDigitized.Location = New System.Drawing.Point(200, 98)
        Me.txtLoopAImaxDigitized.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopAImaxDigitized.Name = "txtLoopAImaxDigitized"
        Me.lblLoopAImaxDigitized.Location = New System.Drawing.Point(10, 124)
        Me.lblLoopAImaxDigitized.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAImaxDigitized.Text = "Imax Digitized"
        Me.lblLoopAImaxDigitized.Name = "lblLoopAImaxDigitized"
        Me.lblLoopAImaxDigitizedUnit.Location = New System.Drawing.Point(200, 124)
        Me.lblLoopAImaxDigitizedUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAImaxDigitizedUnit.Text = "Imax Digitized Unit"
        Me.lblLoopAImaxDigitizedUnit.Name = "lblLoopAImaxDigitizedUnit"
        Me.grpLoopAAvgOCWarning.Location = New System.Drawing.Point(10, 12)
        Me.grpLoopAAvgOCWarning.Size = New System.Drawing.Size(390, 78)
        Me.grpLoopAAvgOCWarning.Text = "Avg OCWarning"
        Me.grpLoopAAvgOCWarning.Name = "grpLoopAAvgOCWarning"
        Me.nudLoopAOcWarningThr.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopAOcWarningThr.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopAOcWarningThr.Name = "nudLoopAOcWarningThr"
        Me.txtLoopAOcWarningTotalThr.Location = New System.Drawing.Point(200, 20)
        Me.txtLoopAOcWarningTotalThr.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopAOcWarningTotalThr.Name = "txtLoopAOcWarningTotalThr"
        Me.lblLoopAPS1OCWThr.Location = New System.Drawing.Point(200, 34)
        Me.lblLoopAPS1OCWThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAPS1OCWThr.Text = "PS1 OCWThr"
        Me.lblLoopAPS1OCWThr.Name = "lblLoopAPS1OCWThr"
        Me.lblLoopAPS1OCWThrUnit.Location = New System.Drawing.Point(10, 60)
        Me.lblLoopAPS1OCWThrUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAPS1OCWThrUnit.Text = "PS1 OCWThr Unit"
        Me.lblLoopAPS1OCWThrUnit.Name = "lblLoopAPS1OCWThrUnit"
        Me.lblLoopAOcWarningThr.Location = New System.Drawing.Point(10, 46)
        Me.lblLoopAOcWarningThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAOcWarningThr.Text = "Oc Warning Thr"
        Me.lblLoopAOcWarningThr.Name = "lblLoopAOcWarningThr"
        Me.grpLoopAAvgOCP.Location = New System.Drawing.Point(410, 12)
        Me.grpLoopAAvgOCP.Size = New System.Drawing.Size(390, 78)
        Me.grpLoopAAvgOCP.Text = "Avg OCP"
        Me.grpLoopAAvgOCP.Name = "grpLoopAAvgOCP"
        Me.nudLoopAAvgOcpThr.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopAAvgOcpThr.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopAAvgOcpThr.Name = "nudLoopAAvgOcpThr"
        Me.lblLoopAPS0OCPThrUnit.Location = New System.Drawing.Point(200, 60)
        Me.lblLoopAPS0OCPThrUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAPS0OCPThrUnit.Text = "PS0 OCPThr Unit"
        Me.lblLoopAPS0OCPThrUnit.Name = "lblLoopAPS0OCPThrUnit"
        Me.txtLoopAAvgOcpTotalThr.Location = New System.Drawing.Point(200, 20)
        Me.txtLoopAAvgOcpTotalThr.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopAAvgOcpTotalThr.Name = "txtLoopAAvgOcpTotalThr"
        Me.lblLoopAPS1OCPThr.Location = New System.Drawing.Point(10, 86)
        Me.lblLoopAPS1OCPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAPS1OCPThr.Text = "PS1 OCPThr"
        Me.lblLoopAPS1OCPThr.Name = "lblLoopAPS1OCPThr"
        Me.cboLoopAAvgOcpResponse.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopAAvgOcpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAAvgOcpResponse.Name = "cboLoopAAvgOcpResponse"
        Me.cboLoopAAvgOcpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopAPS0OCPThrResponse.Location = New System.Drawing.Point(200, 86)
        Me.lblLoopAPS0OCPThrResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAPS0OCPThrResponse.Text = "PS0 OCPThr Response"
        Me.lblLoopAPS0OCPThrResponse.Name = "lblLoopAPS0OCPThrResponse"
        Me.lblLoopAPS0OCPThr.Location = New System.Drawing.Point(10, 112)
        Me.lblLoopAPS0OCPThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAPS0OCPThr.Text = "PS0 OCPThr"
        Me.lblLoopAPS0OCPThr.Name = "lblLoopAPS0OCPThr"
        Me.cboLoopAPhaseFaultResponse.Location = New System.Drawing.Point(10, 150)
        Me.cboLoopAPhaseFaultResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAPhaseFaultResponse.Name = "cboLoopAPhaseFaultResponse"
        Me.cboLoopAPhaseFaultResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.grpLoopANCL.Location = New System.Drawing.Point(10, 96)
        Me.grpLoopANCL.Size = New System.Drawing.Size(390, 104)
        Me.grpLoopANCL.Text = "NCL"
        Me.grpLoopANCL.Name = "grpLoopANCL"
        Me.chkLoopANclThr.Location = New System.Drawing.Point(10, 20)
        Me.chkLoopANclThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopANclThr.Text = "Ncl Thr"
        Me.chkLoopANclThr.Name = "chkLoopANclThr"
        Me.lblLoopANCLThrUnit.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopANCLThrUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopANCLThrUnit.Text = "NCLThr Unit"
        Me.lblLoopANCLThrUnit.Name = "lblLoopANCLThrUnit"
        Me.cboLoopANclMinHiZ.Location = New System.Drawing.Point(10, 46)
        Me.cboLoopANclMinHiZ.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopANclMinHiZ.Name = "cboLoopANclMinHiZ"
        Me.cboLoopANclMinHiZ.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopAMinHiZNCP.Location = New System.Drawing.Point(200, 46)
        Me.lblLoopAMinHiZNCP.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAMinHiZNCP.Text = "Min Hi ZNCP"
        Me.lblLoopAMinHiZNCP.Name = "lblLoopAMinHiZNCP"
        Me.lblLoopANCLThr.Location = New System.Drawing.Point(10, 72)
        Me.lblLoopANCLThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopANCLThr.Text = "NCLThr"
        Me.lblLoopANCLThr.Name = "lblLoopANCLThr"
        Me.grpLoopAP2CL.Location = New System.Drawing.Point(410, 96)
        Me.grpLoopAP2CL.Size = New System.Drawing.Size(390, 130)
        Me.grpLoopAP2CL.Text = "P2 CL"
        Me.grpLoopAP2CL.Name = "grpLoopAP2CL"
        Me.cboLoopAP2clResponse.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopAP2clResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAP2clResponse.Name = "cboLoopAP2clResponse"
        Me.cboLoopAP2clResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopAP2CLResponse.Location = New System.Drawing.Point(200, 20)
        Me.lblLoopAP2CLResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAP2CLResponse.Text = "P2 CLResponse"
        Me.lblLoopAP2CLResponse.Name = "lblLoopAP2CLResponse"
        Me.lblLoopALEdit.Location = New System.Drawing.Point(10, 46)
        Me.lblLoopALEdit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopALEdit.Text = "LEdit"
        Me.lblLoopALEdit.Name = "lblLoopALEdit"
        Me.txtLoopAP2clInductance.Location = New System.Drawing.Point(200, 46)
        Me.txtLoopAP2clInductance.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopAP2clInductance.Name = "txtLoopAP2clInductance"
        Me.lblLoopAInductanceUnit.Location = New System.Drawing.Point(10, 72)
        Me.lblLoopAInductanceUnit.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAInductanceUnit.Text = "Inductance Unit"
        Me.lblLoopAInductanceUnit.Name = "lblLoopAInductanceUnit"
        Me.cboLoopAP2CLThr.Location = New System.Drawing.Point(200, 72)
        Me.cboLoopAP2CLThr.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAP2CLThr.Name = "cboLoopAP2CLThr"
        Me.cboLoopAP2CLThr.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.lblLoopAP2CLThr.Location = New System.Drawing.Point(10, 98)
        Me.lblLoopAP2CLThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAP2CLThr.Text = "P2 CLThr"
        Me.lblLoopAP2CLThr.Name = "lblLoopAP2CLThr"
        Me.lblLoopAInductance.Location = New System.Drawing.Point(200, 98)
        Me.lblLoopAInductance.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAInductance.Text = "Inductance"
        Me.lblLoopAInductance.Name = "lblLoopAInductance"
        Me.grpLoopAInstOCP.Location = New System.Drawing.Point(10, 206)
        Me.grpLoopAInstOCP.Size = New System.Drawing.Size(390, 78)
        Me.grpLoopAInstOCP.Text = "Inst OCP"
        Me.grpLoopAInstOCP.Name = "grpLoopAInstOCP"
        Me.Label1.Location = New System.Drawing.Point(200, 176)
        Me.Label1.Size = New System.Drawing.Size(180, 21)
        Me.Label1.Name = "Label1"
        Me.nudLoopAInstOcpThr.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopAInstOcpThr.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopAInstOcpThr.Name = "nudLoopAInstOcpThr"
        Me.cboLoopAInstOcpResponse.Location = New System.Drawing.Point(200, 20)
        Me.cboLoopAInstOcpResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAInstOcpResponse.Name = "cboLoopAInstOcpResponse"
        Me.cboLoopAInstOcpResponse.Items.AddRange(New Object() {"Disable", "Hiccup", "Latch-off"})
        Me.lblLoopAResponse.Location = New System.Drawing.Point(200, 112)
        Me.lblLoopAResponse.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAResponse.Text = "Response"
        Me.lblLoopAResponse.Name = "lblLoopAResponse"
        Me.lblLoopAThr.Location = New System.Drawing.Point(10, 138)
        Me.lblLoopAThr.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAThr.Text = "Thr"
        Me.lblLoopAThr.Name = "lblLoopAThr"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnWrite.Text = "Write"
        Me.btnWrite.Name = "btnWrite"
        Me.chkLoopBTrackingOuvpThr.Location = New System.Drawing.Point(10, 98)
        Me.chkLoopBTrackingOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopBTrackingOuvpThr.Text = "Tracking Ouvp Thr"
        Me.chkLoopBTrackingOuvpThr.Name = "chkLoopBTrackingOuvpThr"
        Me.chkLoopBFixedOuvpThr.Location = New System.Drawing.Point(200, 98)
        Me.chkLoopBFixedOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopBFixedOuvpThr.Text = "Fixed Ouvp Thr"
        Me.chkLoopBFixedOuvpThr.Name = "chkLoopBFixedOuvpThr"
        Me.chkLoopBTrackingOovpThr.Location = New System.Drawing.Point(10, 98)
        Me.chkLoopBTrackingOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopBTrackingOovpThr.Text = "Tracking Oovp Thr"
        Me.chkLoopBTrackingOovpThr.Name = "chkLoopBTrackingOovpThr"
        Me.chkLoopBFixedOovpThr.Location = New System.Drawing.Point(200, 98)
        Me.chkLoopBFixedOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopBFixedOovpThr.Text = "Fixed Oovp Thr"
        Me.chkLoopBFixedOovpThr.Name = "chkLoopBFixedOovpThr"
        Me.chkLoopATrackingOuvpThr.Location = New System.Drawing.Point(10, 98)
        Me.chkLoopATrackingOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopATrackingOuvpThr.Text = "Tracking Ouvp Thr"
        Me.chkLoopATrackingOuvpThr.Name = "chkLoopATrackingOuvpThr"
        Me.chkLoopAFixedOuvpThr.Location = New System.Drawing.Point(200, 98)
        Me.chkLoopAFixedOuvpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopAFixedOuvpThr.Text = "Fixed Ouvp Thr"
        Me.chkLoopAFixedOuvpThr.Name = "chkLoopAFixedOuvpThr"
        Me.chkLoopATrackingOovpThr.Location = New System.Drawing.Point(10, 98)
        Me.chkLoopATrackingOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopATrackingOovpThr.Text = "Tracking Oovp Thr"
        Me.chkLoopATrackingOovpThr.Name = "chkLoopATrackingOovpThr"
        Me.nudLoopANclThreshold.Location = New System.Drawing.Point(200, 72)
        Me.nudLoopANclThreshold.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopANclThreshold.Name = "nudLoopANclThreshold"
        Me.nudLoopBNclThreshold.Location = New System.Drawing.Point(200, 72)
        Me.nudLoopBNclThreshold.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBNclThreshold.Name = "nudLoopBNclThreshold"
        Me.Label2.Location = New System.Drawing.Point(10, 202)
        Me.Label2.Size = New System.Drawing.Size(180, 21)
        Me.Label2.Name = "Label2"
        Me.txtLoopAInstOcpTotalThr.Location = New System.Drawing.Point(10, 46)
        Me.txtLoopAInstOcpTotalThr.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopAInstOcpTotalThr.Name = "txtLoopAInstOcpTotalThr"
        Me.Label3.Location = New System.Drawing.Point(200, 202)
        Me.Label3.Size = New System.Drawing.Size(180, 21)
        Me.Label3.Name = "Label3"
        Me.Label4.Location = New System.Drawing.Point(10, 228)
        Me.Label4.Size = New System.Drawing.Size(180, 21)
        Me.Label4.Name = "Label4"
        Me.txtLoopBInstOcpTotalThr.Location = New System.Drawing.Point(10, 46)
        Me.txtLoopBInstOcpTotalThr.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopBInstOcpTotalThr.Name = "txtLoopBInstOcpTotalThr"
        Me.Label5.Location = New System.Drawing.Point(200, 228)
        Me.Label5.Size = New System.Drawing.Size(180, 21)
        Me.Label5.Name = "Label5"
        Me.Label7.Location = New System.Drawing.Point(10, 254)
        Me.Label7.Size = New System.Drawing.Size(180, 21)
        Me.Label7.Name = "Label7"
        Me.chkLoopAFixedOovpThr.Location = New System.Drawing.Point(200, 98)
        Me.chkLoopAFixedOovpThr.Size = New System.Drawing.Size(180, 21)
        Me.chkLoopAFixedOovpThr.Text = "Fixed Oovp Thr"
        Me.chkLoopAFixedOovpThr.Name = "chkLoopAFixedOovpThr"
        Me.Label6.Location = New System.Drawing.Point(200, 254)
        Me.Label6.Size = New System.Drawing.Size(180, 21)
        Me.Label6.Name = "Label6"
        Me.Label9.Location = New System.Drawing.Point(10, 280)
        Me.Label9.Size = New System.Drawing.Size(180, 21)
        Me.Label9.Name = "Label9"
        Me.Label8.Location = New System.Drawing.Point(200, 280)
        Me.Label8.Size = New System.Drawing.Size(180, 21)
        Me.Label8.Name = "Label8"
        Me.Label10.Location = New System.Drawing.Point(10, 306)
        Me.Label10.Size = New System.Drawing.Size(180, 21)
        Me.Label10.Name = "Label10"
        Me.cboLoopASlowSR.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopASlowSR.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopASlowSR.Name = "cboLoopASlowSR"
        Me.cboLoopASlowSR.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.Label11.Location = New System.Drawing.Point(200, 306)
        Me.Label11.Size = New System.Drawing.Size(180, 21)
        Me.Label11.Name = "Label11"
        Me.nudLoopAFastSR.Location = New System.Drawing.Point(200, 20)
        Me.nudLoopAFastSR.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopAFastSR.Name = "nudLoopAFastSR"
        Me.Label12.Location = New System.Drawing.Point(10, 332)
        Me.Label12.Size = New System.Drawing.Size(180, 21)
        Me.Label12.Name = "Label12"
        Me.Label13.Location = New System.Drawing.Point(200, 332)
        Me.Label13.Size = New System.Drawing.Size(180, 21)
        Me.Label13.Name = "Label13"
        Me.cboLoopBSlowSR.Location = New System.Drawing.Point(10, 20)
        Me.cboLoopBSlowSR.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBSlowSR.Name = "cboLoopBSlowSR"
        Me.cboLoopBSlowSR.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.Label14.Location = New System.Drawing.Point(10, 358)
        Me.Label14.Size = New System.Drawing.Size(180, 21)
        Me.Label14.Name = "Label14"
        Me.nudLoopBFastSR.Location = New System.Drawing.Point(200, 20)
        Me.nudLoopBFastSR.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBFastSR.Name = "nudLoopBFastSR"
        Me.Label15.Location = New System.Drawing.Point(200, 358)
        Me.Label15.Size = New System.Drawing.Size(180, 21)
        Me.Label15.Name = "Label15"
        Me.Label16.Location = New System.Drawing.Point(10, 384)
        Me.Label16.Size = New System.Drawing.Size(180, 21)
        Me.Label16.Name = "Label16"
        Me.grpLoopASlewRate.Location = New System.Drawing.Point(410, 292)
        Me.grpLoopASlewRate.Size = New System.Drawing.Size(390, 52)
        Me.grpLoopASlewRate.Text = "Slew Rate"
        Me.grpLoopASlewRate.Name = "grpLoopASlewRate"
        Me.grpLoopBSlewRate.Location = New System.Drawing.Point(10, 324)
        Me.grpLoopBSlewRate.Size = New System.Drawing.Size(390, 52)
        Me.grpLoopBSlewRate.Text = "Slew Rate"
        Me.grpLoopBSlewRate.Name = "grpLoopBSlewRate"
        Me.Label19.Location = New System.Drawing.Point(200, 384)
        Me.Label19.Size = New System.Drawing.Size(180, 21)
        Me.Label19.Name = "Label19"
        Me.Label18.Location = New System.Drawing.Point(10, 410)
        Me.Label18.Size = New System.Drawing.Size(180, 21)
        Me.Label18.Name = "Label18"
        Me.Label17.Location = New System.Drawing.Point(200, 410)
        Me.Label17.Size = New System.Drawing.Size(180, 21)
        Me.Label17.Name = "Label17"
        Me.Label20.Location = New System.Drawing.Point(10, 436)
        Me.Label20.Size = New System.Drawing.Size(180, 21)
        Me.Label20.Name = "Label20"
        Me.GroupBox1.Location = New System.Drawing.Point(410, 232)
        Me.GroupBox1.Size = New System.Drawing.Size(390, 208)
        Me.GroupBox1.Text = "Group Box1"
        Me.GroupBox1.Name = "GroupBox1"
        Me.txtLoopAVout.Location = New System.Drawing.Point(200, 138)
        Me.txtLoopAVout.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopAVout.Name = "txtLoopAVout"
        Me.nudLoopAVidCode.Location = New System.Drawing.Point(10, 164)
        Me.nudLoopAVidCode.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopAVidCode.Name = "nudLoopAVidCode"
        Me.Label24.Location = New System.Drawing.Point(200, 436)
        Me.Label24.Size = New System.Drawing.Size(180, 21)
        Me.Label24.Name = "Label24"
        Me.nudLoopAOffset.Location = New System.Drawing.Point(200, 164)
        Me.nudLoopAOffset.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopAOffset.Name = "nudLoopAOffset"
        Me.GroupBox2.Location = New System.Drawing.Point(10, 350)
        Me.GroupBox2.Size = New System.Drawing.Size(390, 572)
        Me.GroupBox2.Text = "Group Box2"
        Me.GroupBox2.Name = "GroupBox2"
        Me.txtLoopBVout.Location = New System.Drawing.Point(10, 138)
        Me.txtLoopBVout.Size = New System.Drawing.Size(180, 21)
        Me.txtLoopBVout.Name = "txtLoopBVout"
        Me.lblLoopBVout.Location = New System.Drawing.Point(200, 138)
        Me.lblLoopBVout.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBVout.Text = "Vout"
        Me.lblLoopBVout.Name = "lblLoopBVout"
        Me.nudLoopBVidCode.Location = New System.Drawing.Point(10, 164)
        Me.nudLoopBVidCode.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBVidCode.Name = "nudLoopBVidCode"
        Me.Label26.Location = New System.Drawing.Point(10, 462)
        Me.Label26.Size = New System.Drawing.Size(180, 21)
        Me.Label26.Name = "Label26"
        Me.nudLoopBOffset.Location = New System.Drawing.Point(200, 164)
        Me.nudLoopBOffset.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBOffset.Name = "nudLoopBOffset"
        Me.lblLoopAVout.Location = New System.Drawing.Point(10, 190)
        Me.lblLoopAVout.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAVout.Text = "Vout"
        Me.lblLoopAVout.Name = "lblLoopAVout"
        Me.Label25.Location = New System.Drawing.Point(200, 462)
        Me.Label25.Size = New System.Drawing.Size(180, 21)
        Me.Label25.Name = "Label25"
        Me.Label23.Location = New System.Drawing.Point(10, 488)
        Me.Label23.Size = New System.Drawing.Size(180, 21)
        Me.Label23.Name = "Label23"
        Me.Label22.Location = New System.Drawing.Point(200, 488)
        Me.Label22.Size = New System.Drawing.Size(180, 21)
        Me.Label22.Name = "Label22"
        Me.Label21.Location = New System.Drawing.Point(10, 514)
        Me.Label21.Size = New System.Drawing.Size(180, 21)
        Me.Label21.Name = "Label21"
        Me.lblLoopAVidCode.Location = New System.Drawing.Point(200, 190)
        Me.lblLoopAVidCode.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAVidCode.Text = "Vid Code"
        Me.lblLoopAVidCode.Name = "lblLoopAVidCode"
        Me.lblLoopAOffset.Location = New System.Drawing.Point(10, 216)
        Me.lblLoopAOffset.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAOffset.Text = "Offset"
        Me.lblLoopAOffset.Name = "lblLoopAOffset"
        Me.lblLoopBVidCode.Location = New System.Drawing.Point(10, 190)
        Me.lblLoopBVidCode.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBVidCode.Text = "Vid Code"
        Me.lblLoopBVidCode.Name = "lblLoopBVidCode"
        Me.lblLoopBOffset.Location = New System.Drawing.Point(200, 190)
        Me.lblLoopBOffset.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBOffset.Text = "Offset"
        Me.lblLoopBOffset.Name = "lblLoopBOffset"
        Me.cboLoopAVboot.Location = New System.Drawing.Point(10, 8)
        Me.cboLoopAVboot.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAVboot.Name = "cboLoopAVboot"
        Me.lblLoopAVboot.Location = New System.Drawing.Point(200, 8)
        Me.lblLoopAVboot.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopAVboot.Text = "Vboot"
        Me.lblLoopAVboot.Name = "lblLoopAVboot"
        Me.nudLoopALoadlineOffset.Location = New System.Drawing.Point(200, 20)
        Me.nudLoopALoadlineOffset.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopALoadlineOffset.Name = "nudLoopALoadlineOffset"
        Me.Label27.Location = New System.Drawing.Point(200, 514)
        Me.Label27.Size = New System.Drawing.Size(180, 21)
        Me.Label27.Name = "Label27"
        Me.btnLoopAPMBus.Location = New System.Drawing.Point(200, 216)
        Me.btnLoopAPMBus.Size = New System.Drawing.Size(180, 21)
        Me.btnLoopAPMBus.Text = "PMBus"
        Me.btnLoopAPMBus.Name = "btnLoopAPMBus"
        Me.btnLoopBPMBus.Location = New System.Drawing.Point(10, 216)
        Me.btnLoopBPMBus.Size = New System.Drawing.Size(180, 21)
        Me.btnLoopBPMBus.Text = "PMBus"
        Me.btnLoopBPMBus.Name = "btnLoopBPMBus"
        Me.cboLoopBVboot.Location = New System.Drawing.Point(10, 8)
        Me.cboLoopBVboot.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopBVboot.Name = "cboLoopBVboot"
        Me.lblLoopBVboot.Location = New System.Drawing.Point(200, 8)
        Me.lblLoopBVboot.Size = New System.Drawing.Size(180, 21)
        Me.lblLoopBVboot.Text = "Vboot"
        Me.lblLoopBVboot.Name = "lblLoopBVboot"
        Me.Label30.Location = New System.Drawing.Point(10, 540)
        Me.Label30.Size = New System.Drawing.Size(180, 21)
        Me.Label30.Name = "Label30"
        Me.nudLoopBLoadlineOffset.Location = New System.Drawing.Point(200, 20)
        Me.nudLoopBLoadlineOffset.Size = New System.Drawing.Size(180, 21)
        Me.nudLoopBLoadlineOffset.Name = "nudLoopBLoadlineOffset"
        Me.cboLoopAAssertionMinOnTime.Location = New System.Drawing.Point(200, 150)
        Me.cboLoopAAssertionMinOnTime.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAAssertionMinOnTime.Name = "cboLoopAAssertionMinOnTime"
        Me.cboLoopAAssertionMinOnTime.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7"})
        Me.cboLoopAAssertionFilter.Location = New System.Drawing.Point(10, 176)
        Me.cboLoopAAssertionFilter.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAAssertionFilter.Name = "cboLoopAAssertionFilter"
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Text = "Loop A"
        Me.tabLoopA.AutoScroll = True
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Text = "Loop B"
        Me.tabLoopB.AutoScroll = True
        Me.tabLoopBVout.Name = "tabLoopBVout"
        Me.tabLoopBVout.Text = "Vout"
        Me.tabLoopBVout.AutoScroll = True
        Me.tabLoopBVoutProtection.Name = "tabLoopBVoutProtection"
        Me.tabLoopBVoutProtection.Text = "Vout Protection"
        Me.tabLoopBVoutProtection.AutoScroll = True
        Me.tabLoopBIoutProtection.Name = "tabLoopBIoutProtection"
        Me.tabLoopBIoutProtection.Text = "Iout Protection"
        Me.tabLoopBIoutProtection.AutoScroll = True
        Me.tabVout.Name = "tabVout"
        Me.tabVout.Text = "Vout"
        Me.tabVout.AutoScroll = True
        Me.tabVoutProtection.Name = "tabVoutProtection"
        Me.tabVoutProtection.Text = "Vout Protection"
        Me.tabVoutProtection.AutoScroll = True
        Me.tabIoutProtection.Name = "tabIoutProtection"
        Me.tabIoutProtection.Text = "Iout Protection"
        Me.tabIoutProtection.AutoScroll = True
        Me.tbcLoopA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcLoopA.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tbcLoopB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcLoopB.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tbcTopLevel.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tbcTopLevel.Location = New System.Drawing.Point(0, 0)
        Me.tbcTopLevel.Size = New System.Drawing.Size(840, 620)
        Me.tbcTopLevel.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(10, 630)
        Me.btnRefresh.Size = New System.Drawing.Size(120, 25)
        Me.btnRefresh.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(140, 630)
        Me.btnHelp.Size = New System.Drawing.Size(120, 25)
        Me.btnHelp.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(270, 630)
        Me.btnClose.Size = New System.Drawing.Size(120, 25)
        Me.btnClose.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Location = New System.Drawing.Point(400, 630)
        Me.btnWrite.Size = New System.Drawing.Size(120, 25)
        Me.btnWrite.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Text = "Write to device"
        Me.btnRefresh.Text = "Refresh"
        Me.btnClose.Text = "Close"
        Me.btnHelp.Text = "Help"
        Me.tmrErrorProvider.Interval = 500
        Me.ErrorProvider1.ContainerControl = Me
        Me.WarningProvider.ContainerControl = Me
        Me.errWriteButton.ContainerControl = Me
        Me.tbcTopLevel.TabPages.Add(Me.tabLoopA)
        Me.tbcTopLevel.TabPages.Add(Me.tabLoopB)
        Me.tabLoopA.Controls.Add(Me.tbcLoopA)
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tbcLoopA.TabPages.Add(Me.tabVout)
        Me.tbcLoopA.TabPages.Add(Me.tabVoutProtection)
        Me.tbcLoopA.TabPages.Add(Me.tabIoutProtection)
        Me.tbcLoopB.TabPages.Add(Me.tabLoopBVout)
        Me.tbcLoopB.TabPages.Add(Me.tabLoopBVoutProtection)
        Me.tbcLoopB.TabPages.Add(Me.tabLoopBIoutProtection)
        Me.pnlLoopAVidTable.Controls.Add(Me.cboLoopAVidTable)
        Me.pnlLoopAVidTable.Controls.Add(Me.lblLoopAVIDTable)
        Me.pnlLoopBVidTable.Controls.Add(Me.cboLoopBVidTable)
        Me.pnlLoopBVidTable.Controls.Add(Me.lblLoopBVIDTable)
        Me.pnlLoopAVboot.Controls.Add(Me.cboLoopAVboot)
        Me.pnlLoopAVboot.Controls.Add(Me.lblLoopAVboot)
        Me.pnlLoopBVboot.Controls.Add(Me.cboLoopBVboot)
        Me.pnlLoopBVboot.Controls.Add(Me.lblLoopBVboot)
        Me.GroupBox3.Controls.Add(Me.cboLoopBAssertioninOnTime)
        Me.GroupBox3.Controls.Add(Me.cboLoopBAssertionFilter)
        Me.GroupBox3.Controls.Add(Me.nudLoopBPhaseFaultThreshold)
        Me.GroupBox3.Controls.Add(Me.cboLoopBCatFaultResponse)
        Me.GroupBox3.Controls.Add(Me.cboLoopBDriverFaultReponse)
        Me.GroupBox3.Controls.Add(Me.lblLoopBDriverFaultReponse)
        Me.GroupBox3.Controls.Add(Me.cboLoopBHssResponse)
        Me.GroupBox3.Controls.Add(Me.lblLoopBHSSResponse)
        Me.GroupBox3.Controls.Add(Me.lblLoopBImaxDigitizedEdit)
        Me.GroupBox3.Controls.Add(Me.txtLoopBImaxDigitized)
        Me.GroupBox3.Controls.Add(Me.lblLoopBImaxDigitized)
        Me.GroupBox3.Controls.Add(Me.lblLoopBImaxDigitizedUnit)
        Me.GroupBox3.Controls.Add(Me.cboLoopBPhaseFaultResponse)
        Me.tabLoopBVout.Controls.Add(Me.pnlLoopBVidTable)
        Me.tabLoopBVout.Controls.Add(Me.pnlLoopBVboot)
        Me.tabLoopBVout.Controls.Add(Me.GroupBox4)
        Me.tabLoopBVout.Controls.Add(Me.grpLoopBAVPSettings)
        Me.tabLoopBVout.Controls.Add(Me.nudLoopBLLSlopeUnit)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBLLOffset)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBLLSlope)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBPS1OCWThr)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBPS1OCWThrUnit)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBPS0OCWThr)
        Me.tabLoopBVout.Controls.Add(Me.txtLoopBPS1OCPThrUnit)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBPS0OCPThrResponse)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBResponse)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBThr)
        Me.tabLoopBVout.Controls.Add(Me.grpLoopBSlewRate)
        Me.tabLoopBVout.Controls.Add(Me.txtLoopBVout)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBVout)
        Me.tabLoopBVout.Controls.Add(Me.nudLoopBVidCode)
        Me.tabLoopBVout.Controls.Add(Me.nudLoopBOffset)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBVidCode)
        Me.tabLoopBVout.Controls.Add(Me.lblLoopBOffset)
        Me.tabLoopBVout.Controls.Add(Me.btnLoopBPMBus)
        Me.grpLoopBAVPSettings.Controls.Add(Me.nudLoopBLoadlineSlope)
        Me.grpLoopBAVPSettings.Controls.Add(Me.nudLoopBLoadlineOffset)
        Me.tabLoopBVoutProtection.Controls.Add(Me.grpLoopBOUVP)
        Me.tabLoopBVoutProtection.Controls.Add(Me.grpLoopBOOVP)
        Me.grpLoopBOUVP.Controls.Add(Me.cboLoopBOuvpResponse)
        Me.grpLoopBOUVP.Controls.Add(Me.lblLoopBOUVPResponse)
        Me.grpLoopBOUVP.Controls.Add(Me.cboLoopBTrackingOuvpThr)
        Me.grpLoopBOUVP.Controls.Add(Me.lblLoopBTrackingOUVPThr)
        Me.grpLoopBOUVP.Controls.Add(Me.cboLoopBFixedOuvpThr)
        Me.grpLoopBOUVP.Controls.Add(Me.lblLoopBFixedOUVPThr)
        Me.grpLoopBOUVP.Controls.Add(Me.chkLoopBTrackingOuvpThr)
        Me.grpLoopBOUVP.Controls.Add(Me.chkLoopBFixedOuvpThr)
        Me.grpLoopBOOVP.Controls.Add(Me.cboLoopBOovpResponse)
        Me.grpLoopBOOVP.Controls.Add(Me.lblLoopBOOVPResponse)
        Me.grpLoopBOOVP.Controls.Add(Me.cboLoopBTrackingOovpThr)
        Me.grpLoopBOOVP.Controls.Add(Me.lblLoopBTrackingOOVPThr)
        Me.grpLoopBOOVP.Controls.Add(Me.cboLoopBFixedOovpThr)
        Me.grpLoopBOOVP.Controls.Add(Me.lblLoopBFixedOOVPThr)
        Me.grpLoopBOOVP.Controls.Add(Me.chkLoopBTrackingOovpThr)
        Me.grpLoopBOOVP.Controls.Add(Me.chkLoopBFixedOovpThr)
        Me.tabLoopBIoutProtection.Controls.Add(Me.GroupBox3)
        Me.tabLoopBIoutProtection.Controls.Add(Me.grpLoopBAvgOCWarning)
        Me.tabLoopBIoutProtection.Controls.Add(Me.grpLoopBAvgOCP)
        Me.tabLoopBIoutProtection.Controls.Add(Me.grpLoopBNCL)
        Me.tabLoopBIoutProtection.Controls.Add(Me.grpLoopBP2CL)
        Me.tabLoopBIoutProtection.Controls.Add(Me.grpLoopBInstOCP)
        Me.grpLoopBAvgOCWarning.Controls.Add(Me.nudLoopBOcWarningThr)
        Me.grpLoopBAvgOCWarning.Controls.Add(Me.txtLoopBOcWarningTotalThr)
        Me.grpLoopBAvgOCP.Controls.Add(Me.nudLoopBAvgOcpThr)
        Me.grpLoopBAvgOCP.Controls.Add(Me.txtLoopBAvgOcpTotalThr)
        Me.grpLoopBAvgOCP.Controls.Add(Me.lblLoopBAvgOcpTotalThr)
        Me.grpLoopBAvgOCP.Controls.Add(Me.cboLoopBAvgOcpResponse)
        Me.grpLoopBAvgOCP.Controls.Add(Me.lblLoopBAvgOcpThr)
        Me.grpLoopBNCL.Controls.Add(Me.chkLoopBNclThr)
        Me.grpLoopBNCL.Controls.Add(Me.lblLoopBNCLThrUnit)
        Me.grpLoopBNCL.Controls.Add(Me.cboLoopBMinHiZNCP)
        Me.grpLoopBNCL.Controls.Add(Me.lblLoopBMinHiZNCP)
        Me.grpLoopBNCL.Controls.Add(Me.lblLoopBNCLThr)
        Me.grpLoopBNCL.Controls.Add(Me.nudLoopBNclThreshold)
        Me.grpLoopBP2CL.Controls.Add(Me.cboLoopBP2clResponse)
        Me.grpLoopBP2CL.Controls.Add(Me.lblLoopBP2CLResponse)
        Me.grpLoopBP2CL.Controls.Add(Me.lblLoopBLEdit)
        Me.grpLoopBP2CL.Controls.Add(Me.txtLoopBP2clInductance)
        Me.grpLoopBP2CL.Controls.Add(Me.lblLoopBInductanceUnit)
        Me.grpLoopBP2CL.Controls.Add(Me.cboLoopBP2clThr)
        Me.grpLoopBP2CL.Controls.Add(Me.lblLoopBP2CLThr)
        Me.grpLoopBP2CL.Controls.Add(Me.lblLoopBInductance)
        Me.grpLoopBInstOCP.Controls.Add(Me.nudLoopBInstOcpThr)
        Me.grpLoopBInstOCP.Controls.Add(Me.cboLoopBInstOcpResponse)
        Me.grpLoopBInstOCP.Controls.Add(Me.txtLoopBInstOcpTotalThr)
        Me.tabVout.Controls.Add(Me.pnlLoopAVidTable)
        Me.tabVout.Controls.Add(Me.pnlLoopAVboot)
        Me.tabVout.Controls.Add(Me.grpLoopAAVPSettings)
        Me.tabVout.Controls.Add(Me.nudLoopALLSlopeUnit)
        Me.tabVout.Controls.Add(Me.lblLoopALLOffset)
        Me.tabVout.Controls.Add(Me.lblLoopALLSlope)
        Me.tabVout.Controls.Add(Me.lblLoopAPS1OCWThr)
        Me.tabVout.Controls.Add(Me.lblLoopAPS1OCWThrUnit)
        Me.tabVout.Controls.Add(Me.lblLoopAPS0OCPThrUnit)
        Me.tabVout.Controls.Add(Me.lblLoopAPS1OCPThr)
        Me.tabVout.Controls.Add(Me.lblLoopAPS0OCPThrResponse)
        Me.tabVout.Controls.Add(Me.lblLoopAPS0OCPThr)
        Me.tabVout.Controls.Add(Me.lblLoopAResponse)
        Me.tabVout.Controls.Add(Me.lblLoopAThr)
        Me.tabVout.Controls.Add(Me.grpLoopASlewRate)
        Me.tabVout.Controls.Add(Me.txtLoopAVout)
        Me.tabVout.Controls.Add(Me.nudLoopAVidCode)
        Me.tabVout.Controls.Add(Me.nudLoopAOffset)
        Me.tabVout.Controls.Add(Me.GroupBox2)
        Me.tabVout.Controls.Add(Me.lblLoopAVout)
        Me.tabVout.Controls.Add(Me.lblLoopAVidCode)
        Me.tabVout.Controls.Add(Me.lblLoopAOffset)
        Me.tabVout.Controls.Add(Me.btnLoopAPMBus)
        Me.grpLoopAAVPSettings.Controls.Add(Me.nudLoopALoadlineSlope)
        Me.grpLoopAAVPSettings.Controls.Add(Me.nudLoopALoadlineOffset)
        Me.tabVoutProtection.Controls.Add(Me.grpLoopAOUVP)
        Me.tabVoutProtection.Controls.Add(Me.grpLoopAOOVP)
        Me.grpLoopAOUVP.Controls.Add(Me.cboLoopAOuvpResponse)
        Me.grpLoopAOUVP.Controls.Add(Me.lblLoopAOUVPResponse)
        Me.grpLoopAOUVP.Controls.Add(Me.cboLoopATrackingOuvpThr)
        Me.grpLoopAOUVP.Controls.Add(Me.lblLoopATrackingOUVPThr)
        Me.grpLoopAOUVP.Controls.Add(Me.cboLoopAFixedOuvpThr)
        Me.grpLoopAOUVP.Controls.Add(Me.lblLoopAFixedOUVPThr)
        Me.grpLoopAOUVP.Controls.Add(Me.chkLoopATrackingOuvpThr)
        Me.grpLoopAOUVP.Controls.Add(Me.chkLoopAFixedOuvpThr)
        Me.grpLoopAOOVP.Controls.Add(Me.cboLoopAOovpResponse)
        Me.grpLoopAOOVP.Controls.Add(Me.lblLoopAOOVPResponse)
        Me.grpLoopAOOVP.Controls.Add(Me.cboLoopATrackingOovpThr)
        Me.grpLoopAOOVP.Controls.Add(Me.lblLoopATrackingOOVPThr)
        Me.grpLoopAOOVP.Controls.Add(Me.cboLoopAFixedOovpThr)
        Me.grpLoopAOOVP.Controls.Add(Me.lblLoopAFixedOOVPThr)
        Me.grpLoopAOOVP.Controls.Add(Me.chkLoopATrackingOovpThr)
        Me.grpLoopAOOVP.Controls.Add(Me.chkLoopAFixedOovpThr)
        Me.tabIoutProtection.Controls.Add(Me.grpLoopAAvgOCWarning)
        Me.tabIoutProtection.Controls.Add(Me.grpLoopAAvgOCP)
        Me.tabIoutProtection.Controls.Add(Me.grpLoopANCL)
        Me.tabIoutProtection.Controls.Add(Me.grpLoopAP2CL)
        Me.tabIoutProtection.Controls.Add(Me.grpLoopAInstOCP)
        Me.tabIoutProtection.Controls.Add(Me.GroupBox1)
        Me.grpLoopAAvgOCWarning.Controls.Add(Me.nudLoopAOcWarningThr)
        Me.grpLoopAAvgOCWarning.Controls.Add(Me.txtLoopAOcWarningTotalThr)
        Me.grpLoopAAvgOCWarning.Controls.Add(Me.lblLoopAOcWarningThr)
        Me.grpLoopAAvgOCP.Controls.Add(Me.nudLoopAAvgOcpThr)
        Me.grpLoopAAvgOCP.Controls.Add(Me.txtLoopAAvgOcpTotalThr)
        Me.grpLoopAAvgOCP.Controls.Add(Me.cboLoopAAvgOcpResponse)
        Me.grpLoopANCL.Controls.Add(Me.chkLoopANclThr)
        Me.grpLoopANCL.Controls.Add(Me.lblLoopANCLThrUnit)
        Me.grpLoopANCL.Controls.Add(Me.cboLoopANclMinHiZ)
        Me.grpLoopANCL.Controls.Add(Me.lblLoopAMinHiZNCP)
        Me.grpLoopANCL.Controls.Add(Me.lblLoopANCLThr)
        Me.grpLoopANCL.Controls.Add(Me.nudLoopANclThreshold)
        Me.grpLoopAP2CL.Controls.Add(Me.cboLoopAP2clResponse)
        Me.grpLoopAP2CL.Controls.Add(Me.lblLoopAP2CLResponse)
        Me.grpLoopAP2CL.Controls.Add(Me.lblLoopALEdit)
        Me.grpLoopAP2CL.Controls.Add(Me.txtLoopAP2clInductance)
        Me.grpLoopAP2CL.Controls.Add(Me.lblLoopAInductanceUnit)
        Me.grpLoopAP2CL.Controls.Add(Me.cboLoopAP2CLThr)
        Me.grpLoopAP2CL.Controls.Add(Me.lblLoopAP2CLThr)
        Me.grpLoopAP2CL.Controls.Add(Me.lblLoopAInductance)
        Me.grpLoopAInstOCP.Controls.Add(Me.nudLoopAInstOcpThr)
        Me.grpLoopAInstOCP.Controls.Add(Me.cboLoopAInstOcpResponse)
        Me.grpLoopAInstOCP.Controls.Add(Me.txtLoopAInstOcpTotalThr)
        Me.grpLoopASlewRate.Controls.Add(Me.cboLoopASlowSR)
        Me.grpLoopASlewRate.Controls.Add(Me.nudLoopAFastSR)
        Me.grpLoopBSlewRate.Controls.Add(Me.cboLoopBSlowSR)
        Me.grpLoopBSlewRate.Controls.Add(Me.nudLoopBFastSR)
        Me.GroupBox1.Controls.Add(Me.nudLoopAPhaseFaultThreshold)
        Me.GroupBox1.Controls.Add(Me.cboLoopACatFaultResponse)
        Me.GroupBox1.Controls.Add(Me.cboLoopADriverFaultResponse)
        Me.GroupBox1.Controls.Add(Me.lblLoopADriverFaultReponse)
        Me.GroupBox1.Controls.Add(Me.cboLoopAHssResponse)
        Me.GroupBox1.Controls.Add(Me.lblLoopAHSSResponse)
        Me.GroupBox1.Controls.Add(Me.lblLoopAImaxDigitizedEdit)
        Me.GroupBox1.Controls.Add(Me.txtLoopAImaxDigitized)
        Me.GroupBox1.Controls.Add(Me.lblLoopAImaxDigitized)
        Me.GroupBox1.Controls.Add(Me.lblLoopAImaxDigitizedUnit)
        Me.GroupBox1.Controls.Add(Me.cboLoopAPhaseFaultResponse)
        Me.GroupBox1.Controls.Add(Me.cboLoopAAssertionMinOnTime)
        Me.GroupBox1.Controls.Add(Me.cboLoopAAssertionFilter)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 665)
        Me.Name = "SierraBOutputSettings"
        Me.Text = "Output Settings"
        Me.ResumeLayout(False)

    End Sub
End Class
