' Windows Forms wizard that edits a copy of one device's 1024-entry configuration buffer and shows
' its basic settings. The constructor fills DeviceInDesign's buffer and takes the I2C and PMBus
' addresses from the board's selected device. The Load handler then records layout sizes, hides
' the tab headers and calls RestoreBasicSettings. RestoreBasicSettings clears the basic controls
' and sets their Enabled state from the test-mode flag. For each setting it then reads an override
' field: when that field is 0 the value comes from a 16-entry pin-strap table indexed by the ILIM,
' TON or VBOOT pin value, and otherwise from register fields or the Linear11/Linear16 decoders.
' vidStep is set first by the SVID protocol and later by the pin-strapped TON value, and the
' register Vboot calculation uses it, so the order of these blocks matters.
Partial Public Class TDA38641R2Wizard
    Inherits System.Windows.Forms.Form

    Private Sub BuildRegisterDictionary()


    End Sub
#Region "Common Declarations"

    Private deviceName As String = ""          'To save the current device text/name
    Private loopName As String = ""            'To Save the current rail text/name
    Private DeviceInDesign As New DeviceClass(DeviceClassConstants.PN_TDA38641R2)    'Save the current device's configuration
    Private isTestMode As Boolean = False       'If true, we'll disable some controls manually

    ''' <summary>
    ''' Fixed set of 21 integers: 0 through 8, then 12, 40, 55, 97, and 120 through 127.
    ''' </summary>
    Private lstInvalidAddress As New List(Of Integer) _
        ({0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, 120, 121, 122, 123, 124, 125, 126, 127})

#End Region


#Region "Configuration Options"
#Region "I2C"

    ''' <summary>
    ''' Indexed by ILIM_PIN_VALUE (0 to 15). RestoreBasicSettings compares the entry's text with
    ''' cboAOCP's item text, so each entry must match an item exactly; for example, pin value 2
    ''' gives "20".
    ''' </summary>
    Private pinILIMAOCP() As String = {"15", "15", "20", "10", "15", "20", "25", "30", "40", "50", "25", "30", "40", "50", "10", "30"}
    ''' <summary>
    ''' Shares the ILIM_PIN_VALUE index with pinILIMAOCP, so one pin value picks both settings; for
    ''' example, pin value 2 gives AOCP "20" and zero setting "1".
    ''' </summary>
    Private pinILIMZeroSetting() As String = {"1", "1", "1", "0", "1", "1", "2", "2", "3", "4", "2", "2", "3", "4", "0", "2"}

    ''' <summary>
    ''' Indexed by TON_PIN_VALUE and matched against cboFsw item text; for example, pin value 4
    ''' gives "1200" and pin value 8 gives "400".
    ''' </summary>
    Private pinTONFsw() As String = {"600", "1000", "1400", "2000", "1200", "1400", "1800", "2000", "400", _
                                     "600", "800", "1000", "400", "1800", "1200", "800"}

    '0 = DEM (Discontinuus Current Mode)
    '1 = FCCM (Forced Continuous Current Mode)
    Private pinTONMode() As Integer = {1, 1, 1, 1, 0, 0, 0, 0, 0, 0, _
                                        0, 0, 1, 1, 1, 1}

    ''' <summary>
    ''' VID step per TON_PIN_VALUE, used only when both Vboot and TON come from pins and the
    ''' pin-derived Vboot is below 1.6; for example, pin value 0 gives 0.005.
    ''' </summary>
    Private pinTonVIDMode0To1p5V() As Single = {0.005, 0.005, 0.01, 0.01, 0.005, 0.01, _
                                                0.01, 0.01, 0.01, 0.005, 0.005, 0.005, _
                                                0.01, 0.01, 0.005, 0.005}

    ''' <summary>
    ''' Partner table for a pin-derived Vboot of 1.6 or more. Every entry is 0.01, so any TON pin
    ''' value gives a 10 mV step.
    ''' </summary>
    Private pinTonVIDMode1p6To1p8V() As Single = {0.01, 0.01, 0.01, 0.01, 0.01, 0.01, _
                                                  0.01, 0.01, 0.01, 0.01, 0.01, 0.01, _
                                                  0.01, 0.01, 0.01, 0.01}

    ''' <summary>
    ''' VBOOT_PIN_VALUE indexes this table, pinVBTOVP and pinVBTFOVP alike, so one pin sets Vboot,
    ''' relative OVP and fixed OVP together; for example, pin value 4 gives "0.90", "200" and "1.2".
    ''' </summary>
    Private pinVBTVboot() As String = {"0.00", "0.75", "0.80", "0.85", "0.90", "0.95", "1.00", "1.05", "1.10", "1.20", "1.25", "1.35", "1.50", "1.60", "1.70", "1.80"}
    ''' <summary>
    ''' Loaded as cboROVP's whole item list when ROVP is not overridden. Because values repeat, the
    ''' first equal entry is selected; for example, pin value 3 ("150") selects index 1.
    ''' </summary>
    Private pinVBTOVP() As String = {"250", "150", "150", "150", "200", "200", "200", "200", "200", "200", _
                                     "250", "250", "300", "300", "350", "350"}

    ''' <summary>
    ''' Matched as text against cboFOVP's items; for example, pin value 9 gives "1.5".
    ''' </summary>
    Private pinVBTFOVP() As String = {"0.8", "1.0", "1.0", "1.0", "1.2", "1.2", "1.2", "1.35", "1.35", "1.5", _
                                      "1.5", "1.8", "1.8", "2.2", "2.2", "2.2"}

    'Relative voltage threshods for OVP:
    Private relativeOVP() As String = {"50", "100", "150", "200", "250", "300", "350", "400"}

#End Region


#End Region
#Region "Window and Control Sizes and Locations"

    Private tabError As Boolean = False             'Sets the ErrorProvider to tabError (EX: if we click on Extended_Configuration tab)
    Private formError As Boolean = False            'Determine if the form's control validation should fire an errorProvider after displaying the form

    ''' <summary>
    ''' Set to True at the start of the Load handler.
    ''' </summary>
    Private formLoaded As Boolean = False           'Set to false if first time loading form - can determine if we have an instance of the form now
    'Basic Settings
    Private originalFormSize As New System.Drawing.Size(773, 455)
    ''' <summary>
    ''' These defaults are replaced in the Load handler with the sizes the designer layout actually
    ''' has.
    ''' </summary>
    Private originalSplitterSize As New System.Drawing.Size(513, 416)
    Private originalSplitDistance As Integer = 369
    Private originalTabSize As New System.Drawing.Size(513, 369)

    'Summary Settings:
    Private summaryFormSize As New Size(1049, 579)
    ''' <summary>
    ''' Fixed pixel sizes for the summary layout, each larger than its basic-settings counterpart.
    ''' </summary>
    Private summarySplitterSize As New Size(792, 540)
    Private summarySplitDistance As Integer = 493
    Private summaryTabSize As New Size(787, 488)

#End Region
#Region "Constant Arrays"

    ''' <summary>
    ''' Sixteen rates, in the same order as the slew-rate selections.
    ''' </summary>
    Private slewRateFast() As Integer = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90} 'ns/mV

    'Turn the slow slew rate into numicUpDown values:
    Private slewRateSlowRatio() As Single = {0.5, 0.25, 0.125, 0.0625}

#End Region
#Region "Common Strings"

    Private strIgnore As String = "00"
    Private strShutdown As String = "10000"
    Private strRetry As String = "10"
    Private strRestart As String = "11"

#End Region
#Region "Extended Settings and Summary Settings"

    Private currentCatagory As String = ""
    Private previousCatagory As String = ""

    'Used to display SVID component values:
    Private lvwDecodeItem(,) As String = New String(52, 1) {}

#Region "Which buffer?"
    ''' <summary>
    ''' Two buffer selectors, with the register buffer as 0 and the local buffer as 1.
    ''' </summary>
    Private registerBuffer As Integer = 0
    Private localBuffer As Integer = 1

#End Region
#Region "Summary Items - Taken From Other Devices."
    ''' <summary>
    ''' Each row has five columns. Column one is "0" for a category heading and "1" for an item;
    ''' column two is the label; column three is a key ("pmb" or a setting-specific word). On pmb
    ''' rows, column four holds 1 or 2 and column five holds a hex code such as "4A".
    ''' </summary>
    Private SummaryItem(,) As String = {{"0", "General Settings", "", "", ""}, _
                                    {"1", "FCCM Mode", "FCCM", "", ""}, _
                                    {"1", "Vin Supply", "Vin", "", ""}, _
                                    {"1", "Switch Frequency", "Fsw", "", ""}, _
                                     {"0", "Startup & Shutdown Conditions", "", "", ""}, _
                                    {"1", "Startup Conditions", "Startup", "", ""}, _
                                    {"1", "Enable Pin Polarity", "EN", "", ""}, _
                                    {"1", "Startup Delay", "pmb", "2", "60"}, _
                                    {"1", "Startup rise Time", "pmb", "2", "61"}, _
                                    {"1", "Shutdown Delay", "pmb", "2", "64"}, _
                                    {"1", "Shutdown Fall Time", "pmb", "2", "65"}, _
                                    {"1", "Enable Pin Behavior", "Shutdown", "", ""}, _
                                     {"0", "Output voltage Limits", "", "", ""}, _
                                    {"1", "Vout OV Fault Limit", "pmb", "2", "40"}, _
                                    {"1", "Vout OV Fault response", "pmb", "1", "41"}, _
                                    {"1", "Vout OV Warn Limit", "pmb", "2", "42"}, _
                                    {"1", "Vout UV Warn Limit", "pmb", "2", "43"}, _
                                    {"1", "Vout UV Fault Limit", "pmb", "2", "44"}, _
                                    {"1", "Vout UV Fault response", "pmb", "1", "45"}, _
                                     {"0", "Ouput Current Limits", "", "", ""}, _
                                    {"1", "Iout OC fault Limit", "pmb", "2", "46"}, _
                                    {"1", "Iout OC Fault response", "pmb", "1", "47"}, _
                                    {"1", "Iout OC Warn Limit", "pmb", "2", "4A"}, _
                                     {"0", "Temperature Limits", "", "", ""}, _
                                    {"1", "Temp OT Fault Limit", "pmb", "2", "4F"}, _
                                    {"1", "Temp OT Fault response", "pmb", "1", "50"}, _
                                    {"1", "Temp OT Warn Limit", "pmb", "2", "51"}, _
                                     {"0", "Input Voltage Limits", "", "", ""}, _
                                    {"1", "Vin OV Fault Limit", "pmb", "2", "55"}, _
                                    {"1", "Vin OV Fault Response", "pmb", "1", "56"}, _
                                    {"1", "Vin On Threshold", "pmb", "2", "35"}, _
                                    {"1", "Vin Off Threshold", "pmb", "2", "36"}, _
                                     {"0", "Vout Settings", "", "", ""}, _
                                    {"1", "Vboot Voltage", "vboot", "2", "75"}, _
                                    {"1", "Vout Scale Loop Factor", "pmb", "2", "29"}, _
                                    {"1", "Vout Margin High", "pmb", "2", "25"}, _
                                    {"1", "Vout Margin Low", "pmb", "2", "26"}, _
                                    {"1", "Vout Transition Rate", "pmb", "2", "27"}, _
                                    {"0", "SVID Settings", "", "", ""}, _
                                    {"1", "SVID VID Step", "vid", "", ""}, _
                                    {"1", "Mode", "mode", "1", ""}, _
                                    {"1", "SVID Address", "svid address", "", ""}, _
                                    {"1", "All Call Address", "allcall", "", ""}, _
                                    {"1", "Icc Max", "icc", "", ""}, _
                                    {"1", "Power In Max", "pwr", "1", ""}, _
                                    {"1", "Temp Max", "temp", "", ""}, _
                                    {"1", "Alert Delay", "delay", "", ""}, _
                                    {"1", "Slew Rate Fast", "srf", "", ""}, _
                                    {"1", "Slew Rate Slow", "srs", "", ""}}
    ''' <summary>
    ''' Length of a 2-D array counts every element, so dividing by the 5 columns gives the row
    ''' count: 245 / 5 = 49. If a column is added, this divisor must change too.
    ''' </summary>
    Private summaryItemLength As Integer = SummaryItem.Length / 5

#End Region

#End Region
#Region "Constructor and Load"

    Public Sub New(ByVal InitialConfiguration() As String)

        ' This call is required by the designer.
        InitializeComponent()

        'Step through each location in register
        For currentIndex As Integer = 0 To 1023
            ' Reads indexes 0 to 1023, so InitialConfiguration must have at least 1024 elements or
            ' an IndexOutOfRangeException is thrown.
            DeviceInDesign.Buffer(currentIndex) = InitialConfiguration(currentIndex)
        Next
        ' The wizard sets no I2C or PMBus address: the device keeps the board's.
        DeviceInDesign.i2cAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        ' SelectedGroupIndex and SelectedDeviceIndex must point at the device being edited before
        ' the wizard is constructed.
        DeviceInDesign.LoopNumber(0).PMBusAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress

    End Sub

    Private Sub TDA38640Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        formLoaded = True

        ' Captures the real designer sizes here, once the form exists, overwriting the hard-coded
        ' defaults.
        originalFormSize = Me.Size
        originalSplitterSize = sptDesignWizard.Size
        originalSplitDistance = sptDesignWizard.SplitterDistance
        originalTabSize = tabDesignWizard.Size

        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = DeviceInDesign.PartNumber & " Wizard"

        'Hide the tab headers
        tabDesignWizard.Appearance = TabAppearance.FlatButtons
        ' With flat buttons and a fixed 0 by 1 item size, the header strip collapses, so the user
        ' cannot click headers to move between pages.
        tabDesignWizard.ItemSize = New Size(0, 1)
        tabDesignWizard.SizeMode = TabSizeMode.Fixed
        For Each page As TabPage In tabDesignWizard.TabPages
            page.Text = ""
        Next

        ' Run before and after RestoreBasicSettings. The restore switches visibility between
        ' control pairs (cboIccMax/nudIccMax and cboROVP/nudVoutOVFaultLimit).
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        RestoreBasicSettings()
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ' Started only after the controls have been filled from the buffer.
        tmrErrorProvider.Enabled = True

    End Sub

#End Region
#Region "Basic Settings"

    ''' <summary>
    ''' Resets every basic control so no value from an earlier restore survives when the buffer
    ''' leaves a control unset. For example, an SVID protocol ID other than 4, 7, 9 or 10 leaves
    ''' both VR radios unchecked. Each NumericUpDown's Minimum must allow 0, or setting Value
    ''' throws.
    ''' </summary>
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

    ''' <summary>
    ''' In test mode, each control's Enabled follows its own override field. cboFsw and cboExtFsw
    ''' share TON_OVERRIDE_PIN, and the Ext Vboot and AOCP combos follow the same fields as their
    ''' basic ones. Outside test mode only the seven basic controls are disabled, and the extended
    ''' ones are left as they are.
    ''' </summary>
    Private Sub EnableDisableControlsInTestMode()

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

    ''' <summary>
    ''' Same reset pattern for the extended page: combos are cleared to no selection, numeric boxes
    ''' are set to 0 and radios are unchecked.
    ''' </summary>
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

        ' Clearing first means any lookup below that finds no match leaves its control empty
        ' instead of stale.
        CleanUpBasicSettings()

        ' isTestMode must be set before EnableDisableControlsInTestMode reads it.
        isTestMode = Int2Bln(GetBufferValue(MalibuR1.TEST_IN_PROGRESS_RMAP))
        EnableDisableControlsInTestMode()

        ' SVID mode takes whole-number Icc Max steps; PMBus mode takes 0.0625 steps shown with two
        ' decimals.
        If GetBufferValue(MalibuR1.SVID_MODE) = 1 Then
            DeviceInDesign.DeviceMode = "SVID"
            nudIccMax.DecimalPlaces = 0
            nudIccMax.Increment = 1
        Else
            DeviceInDesign.DeviceMode = "PMBus"
            nudIccMax.DecimalPlaces = 2
            nudIccMax.Increment = 0.0625D
        End If

        ' The value decoded from location 32 is turned into 5-digit binary text and parsed by
        ' Sbin2Sng. voutMode is assigned before any other register value is decoded.
        voutMode = Sbin2Sng(Int2Bin(CInt(DecodeLinear11Value(32)), 5))

        'Device and rail names
        If DeviceInDesign.DeviceText <> "" Then
            txtDeviceName.Text = DeviceInDesign.DeviceText
        Else
            txtDeviceName.Text = DeviceInDesign.PartNumber
        End If
        txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText
        nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin

        'Icc Max
        Dim iccMaxValue As Decimal
        ' When DOCP is pin-strapped, ILIM_PIN_VALUE is used directly as the cboIccMax index.
        ' Otherwise the value comes from SVID_ICC_MAX or from the Linear11 value at 70, and it
        ' must lie within nudIccMax's Minimum and Maximum.
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            cboIccMax.SelectedIndex = GetBufferValue(MalibuR1.ILIM_PIN_VALUE)
            cboIccMax.Visible = True
            nudIccMax.Visible = False
        Else
            If DeviceInDesign.DeviceMode = "SVID" Then
                iccMaxValue = GetBufferValue(MalibuR1.SVID_ICC_MAX)
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                iccMaxValue = CDec(DecodeLinear11Value(70))
            End If
            nudIccMax.Value = iccMaxValue
            cboIccMax.Visible = False
            nudIccMax.Visible = True
        End If

        'AOCP
        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            ' The pin value selects a table string, which is then searched among the combo items.
            ' For example, pin value 3 gives "10"; if nothing matches, the selection stays at -1.
            For aocpIndex As Integer = 0 To cboAOCP.Items.Count - 1
                If cboAOCP.Items(aocpIndex).ToString() = pinILIMAOCP(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboAOCP.SelectedIndex = aocpIndex
                    Exit For
                End If
            Next
        Else
            ' Register values above 5 all map to index 6; for example, 4 selects 4 and 7 selects
            ' 6.
            Dim aocpSelection As Integer = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)
            If aocpSelection > 5 Then
                cboAOCP.SelectedIndex = 6
            Else
                cboAOCP.SelectedIndex = aocpSelection
            End If
        End If

        'Zero settings
        If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 0 Then
            For zeroIndex As Integer = 0 To cboZeroSettings.Items.Count - 1
                If cboZeroSettings.Items(zeroIndex).ToString() = pinILIMZeroSetting(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboZeroSettings.SelectedIndex = zeroIndex
                    Exit For
                End If
            Next
        Else
            ' The register field is used directly as the zero-based combo index.
            cboZeroSettings.SelectedIndex = GetBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0)
        End If

        'SVID addresses
        nudSvidAddress.Value = GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)
        ' The all-call field is used as a zero-based index into cboAllCallAddr.
        cboAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1.SVID_ALLCALL_ACT)

        'SVID protocol and VID step
        Select Case GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)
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
        Dim vbootVoltage As Single
        ' The pin-derived Vboot text must be one of cboVboot's items, because SelectedItem is read
        ' below. When TON is also pin-strapped, the table step replaces the protocol step; for
        ' example, Vboot pin 4 ("0.90") with TON pin 0 gives 0.005.
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            For vbootIndex As Integer = 0 To cboVboot.Items.Count - 1
                If cboVboot.Items(vbootIndex).ToString() = pinVBTVboot(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboVboot.SelectedIndex = vbootIndex
                    Exit For
                End If
            Next
            If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
                If CSng(cboVboot.SelectedItem.ToString()) < 1.6 Then
                    vidStep = pinTonVIDMode0To1p5V(GetBufferValue(MalibuR1.TON_PIN_VALUE))
                Else
                    vidStep = pinTonVIDMode1p6To1p8V(GetBufferValue(MalibuR1.TON_PIN_VALUE))
                End If
            End If
        Else
            ' Code 254 gives 0 V and code 0 leaves the voltage at 0. Any other code gives (code +
            ' 49) × vidStep, using the step chosen above; for example, code 41 at 0.01 gives 90 ×
            ' 0.01 = 0.90.
            Dim vbootCode As Integer = GetBufferValue(MalibuR1.SVID_VBOOT)
            If vbootCode = 254 Then
                vbootVoltage = 0
            ElseIf vbootCode <> 0 Then
                vbootVoltage = (vbootCode + 49) * vidStep
            End If
            For vbootIndex As Integer = 0 To cboVboot.Items.Count - 1
                If vbootVoltage = CSng(cboVboot.Items(vbootIndex)) Then
                    cboVboot.SelectedIndex = vbootIndex
                    Exit For
                End If
            Next
        End If

        'Relative OVP
        If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 0 Then
            ' The item list is rebuilt because this branch and the relative branch fill cboROVP
            ' with different value sets.
            cboROVP.Visible = True
            nudVoutOVFaultLimit.Visible = False
            cboROVP.Items.Clear()
            For ovpIndex As Integer = 0 To pinVBTOVP.Length - 1
                cboROVP.Items.Add(pinVBTOVP(ovpIndex))
            Next
            For rovpIndex As Integer = 0 To cboROVP.Items.Count - 1
                If cboROVP.Items(rovpIndex) = pinVBTOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboROVP.SelectedIndex = rovpIndex
                    Exit For
                End If
            Next
        ElseIf GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH_EN) <> 0 Then
            cboROVP.Visible = True
            nudVoutOVFaultLimit.Visible = False
            cboROVP.Items.Clear()
            For ovpIndex As Integer = 0 To relativeOVP.Length - 1
                cboROVP.Items.Add(relativeOVP(ovpIndex))
            Next
            cboROVP.SelectedIndex = GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH)
        Else
            ' With no pin or relative threshold, the absolute limit is decoded as a Linear16 value
            ' from location 64 and shown in the numeric box.
            cboROVP.Visible = False
            nudVoutOVFaultLimit.Visible = True
            nudVoutOVFaultLimit.Value = CDec(DecodeLinear16Value(64))
        End If

        'Fixed OVP
        If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 0 Then
            For fovpIndex As Integer = 0 To cboFOVP.Items.Count - 1
                If cboFOVP.Items(fovpIndex).ToString() = pinVBTFOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboFOVP.SelectedIndex = fovpIndex
                    Exit For
                End If
            Next
        Else
            ' The fixed-OVP register field is used directly as the combo index.
            cboFOVP.SelectedIndex = GetBufferValue(MalibuR1.FIXED_OVP_THRESH)
        End If

        'Switching frequency
        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            For fswIndex As Integer = 0 To cboFsw.Items.Count - 1
                If cboFsw.Items(fswIndex).ToString() = pinTONFsw(GetBufferValue(MalibuR1.TON_PIN_VALUE)) Then
                    cboFsw.SelectedIndex = fswIndex
                    Exit For
                End If
            Next
        Else
            ' The Linear11 frequency at location 51 is compared as an integer, so every cboFsw
            ' item must parse as an integer.
            Dim switchFrequency As Integer = CInt(DecodeLinear11Value(51))
            For fswIndex As Integer = 0 To cboFsw.Items.Count - 1
                If switchFrequency = CInt(cboFsw.Items(fswIndex)) Then
                    cboFsw.SelectedIndex = fswIndex
                    Exit For
                End If
            Next
        End If

        'FCCM / DEM
        If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 0 Then
            ' pinTONMode holds 1 for FCCM and 0 for DEM; for example, TON pin 4 gives 0, so DEM is
            ' checked. Both radios are set explicitly so the pair never shows a stale state.
            radFCCM.Checked = Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)))
            radDEM.Checked = Not Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)))
        Else
            ' FCCM_MODE decides the pair in the same way when the mode is overridden.
            radFCCM.Checked = Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
            radDEM.Checked = Not Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
        End If

    End Sub

#End Region

End Class
