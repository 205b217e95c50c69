Partial Public Class TDA38641R1Wizard
    Inherits System.Windows.Forms.Form

    'used for wizard
    Private deviceName As String = ""
    Private loopName As String = ""
    Private DeviceInDesign As New DeviceClass(DeviceClassConstants.PN_TDA38641R1)
    Private isTestMode As Boolean = False
    'trim/invalid page
    Private lstInvalidAddress As New List(Of Integer) _
        From {0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, 120, 121, 122, 123, 124, 125, 126, 127}
    ''' <summary>
    ''' Each pin table holds 16 entries, indexed by a pin value from 0 to 15. A larger pin value
    ''' throws IndexOutOfRangeException. Entries are matched to combo box items as text, so each
    ''' string must match an item exactly, for example "1.00" and not "1".
    ''' </summary>
    Private pinILIMAOCP As String() = New String() {"15", "15", "20", "10", "15", "20", "25", "30", "40", "50", "25", "30", "40", "50", "10", "30"}          'x = IlimPinx
    Private pinILIMZeroSetting As String() = New String() {"1", "1", "1", "0", "1", "1", "2", "2", "3", "4", "2", "2", "3", "4", "0", "2"}                  'x = IlimPinx
    Private pinTONFsw As String() = New String() {"600", "1000", "1400", "2000", "1200", "1400", "1800", "2000", "400", "600", "800", "1000", "400", "1800", "1200", "800"} 'kHz x = TonPinx
    Private pinTONMode As Integer() = New Integer() {1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1}
    Private pinTonVIDMode0To1p5V As Single() = New Single() {0.005, 0.005, 0.01, 0.01, 0.005, 0.01, 0.01, 0.01, 0.01, 0.005, 0.005, 0.005, 0.01, 0.01, 0.005, 0.005}
    Private pinTonVIDMode1p6To1p8V As Single() = New Single() {0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01, 0.01}
    ''' <summary>
    ''' A Vboot pin value selects the same index in pinVBTVboot, pinVBTOVP and pinVBTFOVP.
    ''' </summary>
    Private pinVBTVboot As String() = New String() {"0.00", "0.75", "0.80", "0.85", "0.90", "0.95", "1.00", "1.05", "1.10", "1.20", "1.25", "1.35", "1.50", "1.60", "1.70", "1.80"} 'x = VbtPinx
    Private pinVBTOVP As String() = New String() {"250", "150", "150", "150", "200", "200", "200", "200", "200", "200", "250", "250", "300", "300", "350", "350"} 'x = VbtPinx
    Private pinVBTFOVP As String() = New String() {"0.8", "1.0", "1.0", "1.0", "1.2", "1.2", "1.2", "1.35", "1.35", "1.5", "1.5", "1.8", "1.8", "2.2", "2.2", "2.2"} 'x = VbtPinx
    Private relativeOVP As String() = New String() {"50", "100", "150", "200", "250", "300", "350", "400"}
    'design wizard
    Private tabError As Boolean = False
    Private formError As Boolean = False
    Private formLoaded As Boolean = False
    Private originalFormSize As New Size(773, 455)
    Private originalSplitterSize As New Size(513, 416)
    Private originalSplitDistance As Integer = 369
    Private originalTabSize As New Size(513, 369)
    'summary page
    Private summaryFormSize As New Size(1049, 579)
    Private summarySplitterSize As New Size(792, 540)
    Private summarySplitDistance As Integer = 493
    Private summaryTabSize As New Size(787, 488)
    Private slewRateFast As Integer() = New Integer() {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
    Private slewRateSlowRatio As Single() = New Single() {0.5, 0.25, 0.125, 0.0625}
    Private strIgnore As String = "00"
    Private strShutdown As String = "10000"
    Private strRetry As String = "10" '1 "0" + 1 "1"
    Private strRestart As String = "11" '2 "1"
    Private currentCatagory As String = ""
    Private previousCatagory As String = ""
    ''' <summary>
    ''' VB array bounds are inclusive, so this array is 53 by 2.
    ''' </summary>
    Private lvwDecodeItem(52, 1) As String
    Private registerBuffer As Integer = 0
    Private localBuffer As Integer = 1
    ''' <summary>
    ''' Rows whose first column is "0" are category headings with empty remaining columns, and rows
    ''' with "1" are items. The last column holds a hex string such as "4A".
    ''' </summary>
    Private SummaryItem(,) As String = _
     {{"0", "General Settings", "", "", ""},
     {"1", "FCCM Mode", "FCCM", "", ""},
     {"1", "Vin Supply", "Vin", "", ""},
     {"1", "Switch Frequency", "Fsw", "", ""},
     {"0", "Startup & Shutdown Conditions", "", "", ""},
     {"1", "Startup Conditions", "Startup", "", ""},
     {"1", "Enable Pin Polarity", "EN", "", ""},
     {"1", "Startup Delay", "pmb", "2", "60"},
     {"1", "Startup rise Time", "pmb", "2", "61"},
     {"1", "Shutdown Delay", "pmb", "2", "64"},
     {"1", "Shutdown Fall Time", "pmb", "2", "65"},
     {"1", "Enable Pin Behavior", "Shutdown", "", ""},
     {"0", "Output voltage Limits", "", "", ""},
     {"1", "Vout OV Fault Limit", "pmb", "2", "40"},
     {"1", "Vout OV Fault response", "pmb", "1", "41"},
     {"1", "Vout OV Warn Limit", "pmb", "2", "42"},
     {"1", "Vout UV Warn Limit", "pmb", "2", "43"},
     {"1", "Vout UV Fault Limit", "pmb", "2", "44"},
     {"1", "Vout UV Fault response", "pmb", "1", "45"},
     {"0", "Ouput Current Limits", "", "", ""},
     {"1", "Iout OC fault Limit", "pmb", "2", "46"},
     {"1", "Iout OC Fault response", "pmb", "1", "47"},
     {"1", "Iout OC Warn Limit", "pmb", "2", "4A"},
     {"0", "Temperature Limits", "", "", ""},
     {"1", "Temp OT Fault Limit", "pmb", "2", "4F"},
     {"1", "Temp OT Fault response", "pmb", "1", "50"},
     {"1", "Temp OT Warn Limit", "pmb", "2", "51"},
     {"0", "Input Voltage Limits", "", "", ""},
     {"1", "Vin OV Fault Limit", "pmb", "2", "55"},
     {"1", "Vin OV Fault Response", "pmb", "1", "56"},
     {"1", "Vin On Threshold", "pmb", "2", "35"},
     {"1", "Vin Off Threshold", "pmb", "2", "36"},
     {"0", "Vout Settings", "", "", ""},
     {"1", "Vboot Voltage", "vboot", "2", "75"},
     {"1", "Vout Scale Loop Factor", "pmb", "2", "29"},
     {"1", "Vout Margin High", "pmb", "2", "25"},
     {"1", "Vout Margin Low", "pmb", "2", "26"},
     {"1", "Vout Transition Rate", "pmb", "2", "27"},
     {"0", "SVID Settings", "", "", ""},
     {"1", "SVID VID Step", "vid", "", ""},
     {"1", "Mode", "mode", "1", ""},
     {"1", "SVID Address", "svid address", "", ""},
     {"1", "All Call Address", "allcall", "", ""},
     {"1", "Icc Max", "icc", "", ""},
     {"1", "Power In Max", "pwr", "1", ""},
     {"1", "Temp Max", "temp", "", ""},
     {"1", "Alert Delay", "delay", "", ""},
     {"1", "Slew Rate Fast", "srf", "", ""},
     {"1", "Slew Rate Slow", "srs", "", ""}}
    ''' <summary>
    ''' Length counts every element of the two-dimensional array. With 49 rows of 5 columns that is
    ''' 245 / 5 = 49 rows.
    ''' </summary>
    Private summaryItemLength As Integer = SummaryItem.Length / 5

    Private Sub BuildRegisterDictionary()

    End Sub

    ''' <summary>
    ''' InitialConfiguration must hold at least 1024 entries, or the copy throws. The buffer is
    ''' filled here so that it is complete before Load reads it.
    ''' </summary>
    Public Sub New(ByVal InitialConfiguration() As String)
        ' This call is required by the designer.
        InitializeComponent()

        Dim i As Integer
        For i = 0 To 1023
            DeviceInDesign.Buffer(i) = InitialConfiguration(i)
        Next
        ' The wizard sets no I2C or PMBus address: the device keeps the board's.
        DeviceInDesign.i2cAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        DeviceInDesign.LoopNumber(0).PMBusAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub TDA38640Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        formLoaded = True
        ' These overwrite the size field initializers with the designer's actual sizes.
        originalFormSize = Me.Size
        originalSplitterSize = sptDesignWizard.Size
        originalSplitDistance = sptDesignWizard.SplitterDistance
        originalTabSize = tabDesignWizard.Size

        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = DeviceInDesign.PartNumber & " Wizard"

        'hide tabs in tab pages of designation wizard
        tabDesignWizard.Appearance = TabAppearance.FlatButtons
        ' A one-pixel item height with fixed, flat tabs hides the tab headers, so pages can only
        ' be switched in code.
        tabDesignWizard.ItemSize = New Size(0, 1)
        tabDesignWizard.SizeMode = TabSizeMode.Fixed
        For Each tab As TabPage In tabDesignWizard.TabPages
            tab.Text = ""
        Next

        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        Call RestoreBasicSettings()
        Call setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        tmrErrorProvider.Enabled = True
    End Sub

    'Card page
    Private Sub CleanUpBasicSettings()
        txtDeviceName.Text = ""
        txtRailName.Text = ""
        nudVin.Value = 0
        cboAOCP.SelectedIndex = -1
        cboZeroSettings.SelectedIndex = -1
        nudSvidAddress.Value = 0
        cboAllCallAddr.SelectedIndex = -1
        radVR13.Checked = False
        radVR14.Checked = False
        cboVboot.SelectedIndex = -1
        cboROVP.SelectedIndex = -1
        cboFOVP.SelectedIndex = -1
        cboFsw.SelectedIndex = -1
        radFCCM.Checked = False
        radDEM.Checked = False
    End Sub

    Private Sub EnableDisableControlsInTestMode()
        ' In test mode a control is enabled only when its override pin value is nonzero. Outside
        ' test mode only the basic-page controls are disabled, and the Ext controls keep whatever
        ' state they had.
        If isTestMode Then
            cboROVP.Enabled = Int2Bln(GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN))
            cboFOVP.Enabled = Int2Bln(GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN))
            pnlFCCM.Enabled = Int2Bln(GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN))
            cboFsw.Enabled = Int2Bln(GetBufferValue(MalibuR1.TON_OVERRIDE_PIN))
            cboVboot.Enabled = Int2Bln(GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN))
            cboZeroSettings.Enabled = Int2Bln(GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN))
            cboAOCP.Enabled = Int2Bln(GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN))
            cboExtFsw.Enabled = Int2Bln(GetBufferValue(MalibuR1.TON_OVERRIDE_PIN))
            cboExtVboot.Enabled = Int2Bln(GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN))
            cboExtAOCP.Enabled = Int2Bln(GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN))
        Else
            cboAOCP.Enabled = False
            cboZeroSettings.Enabled = False
            cboVboot.Enabled = False
            cboROVP.Enabled = False
            cboFOVP.Enabled = False
            cboFsw.Enabled = False
            pnlFCCM.Enabled = False
        End If
    End Sub


    'extended settings page
    Private Sub CleanUpExtendedSettings()
        nudExtTonRise.Value = 0
        cboExtFsw.SelectedIndex = -1
        cboExtStartupCondition.SelectedIndex = -1
        cboExtENPinBehavior.SelectedIndex = -1
        cboExtOperation.SelectedIndex = -1
        cboExtVboot.SelectedIndex = -1
        nudExtVoutMax.Value = 0
        nudExtMarginHigh.Value = 0
        nudExtMarginLow.Value = 0
        nudExtTransitionRate.Value = 0
        cboExtOVFaultResponse.SelectedIndex = -1
        cboExtUVFaultResponse.SelectedIndex = -1
        nudExtOTWarnLimit.Value = 0
        nudExtOTFaultLimit.Value = 0
        cboExtAOCP.SelectedIndex = -1
        cboExtDOCP.SelectedIndex = -1
        nudExtDOCP.Value = 0
        cboExtOCFaultResponse.SelectedIndex = -1
        nudExtSvidAddress.Value = 0
        cboExtAllCallAddr.SelectedIndex = -1
        nudExtIccMax.Value = 0
        nudExtPinMax.Value = 0
        nudExtTempMax.Value = 0
        nudExtAlertDelay.Value = 0
        cboExtSlewRateFast.SelectedIndex = -1
        cboExtSlewRateSlow.SelectedIndex = -1
        radExtVR13.Checked = False
        radExtVR14.Checked = False
        radExt5mV.Checked = False
        radExt10mV.Checked = False
    End Sub

    Private Sub RestoreBasicSettings()
        CleanUpBasicSettings()

        isTestMode = Int2Bln(GetBufferValue(MalibuR1.TEST_IN_PROGRESS_RMAP))
        ' This must follow the isTestMode assignment above, because it reads that flag.
        EnableDisableControlsInTestMode()

        '<added 13.04.30 for JIVE compatibility>
        If (GetBufferValue(MalibuR1.SVID_MODE) = 1) Then
            ' The Iccmax block below reads DeviceMode, so this assignment must come first. Because
            ' DeviceMode is always set to one of the two values, one of the Iccmax branches always
            ' assigns iccmax.
            DeviceInDesign.DeviceMode = "SVID"
            nudIccMax.DecimalPlaces = 0
            nudIccMax.Increment = 1
        Else
            DeviceInDesign.DeviceMode = "PMBus"
            nudIccMax.DecimalPlaces = 2
            ' 0.0625 is 1/16, so in PMBus mode the current limit moves in sixteenth-amp steps.
            ' SVID mode uses whole numbers.
            nudIccMax.Increment = 0.0625
        End If
        '</added 13.04.30 for JIVE compatibility>

        'Get Vout Mode
        voutMode = Sbin2Sng(Int2Bin(DecodeLinear11Value(LinearRegisters.VOUT_MODE), 5))

        ' When the device has no text of its own, the part number is shown instead.
        If DeviceInDesign.DeviceText <> "" Then
            txtDeviceName.Text = DeviceInDesign.DeviceText
        Else
            txtDeviceName.Text = DeviceInDesign.PartNumber
        End If

        txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText
        nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin

        'Iccmax ( the first line for basic settings )
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            ' The ILIM pin value is used directly as the combo index, so it must lie within
            ' cboIccMax's item range.
            cboIccMax.SelectedIndex = GetBufferValue(MalibuR1.ILIM_PIN_VALUE)
            cboIccMax.Visible = True
            nudIccMax.Visible = False
        Else
            Dim iccmax As Single
            If DeviceInDesign.DeviceMode = "SVID" Then
                iccmax = GetBufferValue(MalibuR1.SVID_ICC_MAX)
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                iccmax = DecodeLinear11Value(LinearRegisters.IOUT_OC_FAULT_LIMIT)
            End If
            ' Assigning outside the control's Minimum to Maximum range throws
            ' ArgumentOutOfRangeException.
            nudIccMax.Value = iccmax
            cboIccMax.Visible = False
            nudIccMax.Visible = True
        End If

        'AOCP
        'strange but firmware has flag to distinguish if it is open card, if so, the way pin is used, 
        'Please notice that if open card, the pin is driven as different as hardware card
        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then  ' the first case(card without a pin override on the board) 
            ' If no item matches the pin table entry, the selection stays at -1 from
            ' CleanUpBasicSettings.
            For k As Integer = 0 To cboAOCP.Items.Count - 1
                If cboAOCP.Items(k).ToString = pinILIMAOCP(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboAOCP.SelectedIndex = k
                    Exit For
                End If
            Next
        Else  ' open card : the other case (capacity card, one with pin override at the board) 
            Dim aocpThreshold As Integer = GetBufferValue(MalibuR1.AOCP_THRESH_SEL) 'read from register
            ' Thresholds above 5 all select index 6; for example, 9 selects 6 and 3 selects 3.
            Select Case aocpThreshold
                Case Is > 5
                    cboAOCP.SelectedIndex = 6
                Case Else
                    cboAOCP.SelectedIndex = aocpThreshold
            End Select
        End If

        'ZeroSettings 
        'strange but firmware has flag to distinguish if it is open card, if so, the way pin is used, 
        'Please notice that if open card, the pin is driven as different as hardware card
        If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 0 Then
            ' Here the pin table applies when the override flag is zero, and a nonzero flag reads
            ' the filter-zero register instead.
            For k As Integer = 0 To cboZeroSettings.Items.Count - 1
                If cboZeroSettings.Items(k).ToString = pinILIMZeroSetting(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboZeroSettings.SelectedIndex = k
                    Exit For
                End If
            Next
        Else
            cboZeroSettings.SelectedIndex = GetBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0) 'read from register
        End If

        ' The register value must lie within the control's Minimum to Maximum range, or the
        ' assignment throws.
        nudSvidAddress.Value = GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)
        cboAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1.SVID_ALLCALL_ACT)

        'VR13.0 or VR14.0

        Select Case GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)
            ' This block must run before the Vboot block, which scales the open-card Vboot code by
            ' vidStep. IDs 4 and 10 give a 10 mV step and IDs 7 and 9 give 5 mV. Any other ID
            ' leaves both radio buttons cleared and vidStep unchanged.
            Case 4
                radVR13.Checked = True
                vidStep = 0.01
            Case 7
                radVR13.Checked = True
                vidStep = 0.005
            Case 9
                radVR14.Checked = True
                vidStep = 0.005
            Case 10
                radVR14.Checked = True
                vidStep = 0.01
        End Select

        'Vboot
        'strange but firmware has flag to distinguish if it is open card, if so, the way pin is used, 
        'Please notice that if open card, the pin is driven as different as hardware card
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then  ' the second case(card without a pin override on the board) 
            For k As Integer = 0 To cboVboot.Items.Count - 1
                If cboVboot.Items(k).ToString = pinVBTVboot(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboVboot.SelectedIndex = k
                    Exit For
                End If
            Next

            'here tp is tied with Vboot
            'restore vid step size Tp from Tp mode when Vboot is from VBT
            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then ' not from Calibration   
                ' When both Vboot and Ton come from pins, the Ton pin step replaces the protocol
                ' step. The table is chosen by Vboot: below 1.6 V the step depends on the Ton pin,
                ' and from 1.6 V up every entry is 0.01. For example, Vboot 1.20 with Ton pin 0
                ' gives 0.005.
                If CSng(cboVboot.SelectedItem.ToString()) < 1.6 Then
                    vidStep = pinTonVIDMode0To1p5V(GetBufferValue(MalibuR1.TON_PIN_VALUE))
                Else
                    vidStep = pinTonVIDMode1p6To1p8V(GetBufferValue(MalibuR1.TON_PIN_VALUE))
                End If
            End If

        Else  ' open card : the other case (card with pin override at the board) 
            Dim vboot As Integer = GetBufferValue(MalibuR1.SVID_VBOOT)
            Dim voltage As Single
            If vboot = 254 Then
                voltage = 0.0
            ElseIf vboot <> 0 Then
                ' Worked example: a register value of 51 with a 5 mV step gives (51 + 49) * 0.005
                ' = 0.5 V. The same value with a 10 mV step gives 1.0 V. The value 254 maps to 0
                ' V, and 0 leaves voltage at its default of 0.0.
                voltage = (vboot + 49) * vidStep
            End If
            For k As Integer = 0 To cboVboot.Items.Count - 1
                ' The match is exact Single equality. If no item equals the computed voltage, the
                ' selection stays at -1 from CleanUpBasicSettings.
                If voltage = CSng(cboVboot.Items(k)) Then
                    cboVboot.SelectedIndex = k
                    Exit For
                End If
            Next
        End If


        'ROVP or nudROVP
        'strange but firmware has no flag to distinguish if it is open card or demo card, it only loads the voutovp as default when no ROVP enable 
        'Decode rVout_ovp runtime register to find out open card or hardware card 
        'Please notice that if open card, the pin is driven as different as hardware card
        If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 0 Then  ' the second case(card without a pin override on the board)     
            cboROVP.Visible = True
            nudVoutOVFaultLimit.Visible = False
            ' cboROVP holds either the pin OVP list or the relative OVP list depending on the
            ' branch. Clearing it first keeps a repeated restore from stacking both lists.
            cboROVP.Items.Clear()
            For k As Integer = 0 To pinVBTOVP.Length - 1
                cboROVP.Items.Add(pinVBTOVP(k))
            Next
            For k As Integer = 0 To cboROVP.Items.Count - 1
                If cboROVP.Items.Item(k) = pinVBTOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboROVP.SelectedIndex = k
                    Exit For
                End If
            Next
        Else
            ' Any nonzero enable value counts as True.
            If GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH_EN) Then  ' open card or card with ROVP enabled
                cboROVP.Visible = True
                nudVoutOVFaultLimit.Visible = False
                cboROVP.Items.Clear()
                For k As Integer = 0 To relativeOVP.Length - 1
                    cboROVP.Items.Add(relativeOVP(k))
                Next
                ' The register value is used directly as an index into relativeOVP, so it must be
                ' 0 to 7. A larger value makes SelectedIndex throw.
                cboROVP.SelectedIndex = GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH)  'read from register
            Else  ' card without ROVP enabled and running frimware with ESRM override installed 
                cboROVP.Visible = False
                nudVoutOVFaultLimit.Visible = True
                nudVoutOVFaultLimit.Value = DecodeLinear16Value(LinearRegisters.VOUT_OV_FAULT_LIMIT)
            End If
        End If


        'FOVP
        'strange but firmware has flag to distinguish if it is open card, if so, the way pin is used, 
        'Please notice that if open card, the pin is driven as different as hardware card
        If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 0 Then  ' the second case(card without a pin override on the board) 
            For k As Integer = 0 To cboFOVP.Items.Count - 1
                If cboFOVP.Items(k).ToString = pinVBTFOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboFOVP.SelectedIndex = k
                    Exit For
                End If
            Next
        Else 'card with Firmware Override is disabled or open card 
            ' The register value is used directly as an index into the designer-defined items of
            ' cboFOVP.
            cboFOVP.SelectedIndex = GetBufferValue(MalibuR1.FIXED_OVP_THRESH)  'read from register
        End If

        'cboFSW
        'strange but firmware has flag to distinguish if it is open card, if so, the way pin is used, 
        'Please notice that if open card, the pin is driven as different as hardware card
        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            For k As Integer = 0 To cboFsw.Items.Count - 1
                If cboFsw.Items.Item(k).ToString = pinTONFsw(GetBufferValue(MalibuR1.TON_PIN_VALUE)) Then
                    cboFsw.SelectedIndex = k
                    Exit For
                End If
            Next
        Else
            Dim fsw As Integer = DecodeLinear11Value(51)   '0x33
            For k As Integer = 0 To cboFsw.Items.Count - 1
                ' CInt parses each item, so every cboFsw item must be integer kHz text. If nothing
                ' equals fsw, no item is selected.
                If fsw = CInt(cboFsw.Items.Item(k)) Then
                    cboFsw.SelectedIndex = k
                    Exit For
                End If
            Next
        End If


        'FCCM
        If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 0 Then
            ' A pinTONMode entry of 1 selects FCCM and 0 selects DEM. For example, Ton pin 4 has
            ' mode 0 and gives DEM. The two radio buttons are always set to opposite states.
            radFCCM.Checked = Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)))
            radDEM.Checked = Not Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)))
        Else
            radFCCM.Checked = Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
            radDEM.Checked = Not Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
        End If
    End Sub

End Class
