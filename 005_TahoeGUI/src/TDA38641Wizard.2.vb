' Shows a device's basic configuration in a multi-page wizard, reading it from a 1024-entry buffer
' copied in by the constructor. On load the form records its layout sizes, hides the tab headers
' so that pages are switched only by code, and calls RestoreBasicSettings. RestoreBasicSettings
' checks an override flag for each setting. If the flag is zero it takes the value from one of the
' 16-entry tables below, indexed by a pin value from the buffer. Otherwise it uses the register
' value itself. Some settings swap a drop-down for a numeric box depending on mode. Controls are
' cleared first, so a value that matches no item leaves its control blank, and error checking
' starts only after the fields are filled.
Partial Public Class TDA38641Wizard
    Inherits System.Windows.Forms.Form

#Region " Variable and Type Declarations "

    Private deviceName As String = ""
    Private loopName As String = ""
    Private DeviceInDesign As DeviceClass = New DeviceClass(DeviceClassConstants.PN_TDA38641)
    Private isTestMode As Boolean = False
    Private lstInvalidAddress As List(Of Integer) = New List(Of Integer) _
        ({0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, _
          120, 121, 122, 123, 124, 125, 126, 127})
    ''' <summary>
    ''' Each pin table has 16 entries indexed by a pin value read from the buffer. These two use
    ''' ILIM_PIN_VALUE, and their strings must match the combo item text exactly, because the lookup
    ''' compares text.
    ''' </summary>
    Private pinILIMAOCP() As String = {"15", "15", "20", "10", _
                                       "15", "20", "25", "30", _
                                       "40", "50", "25", "30", _
                                       "40", "50", "10", "30"}
    Private pinILIMZeroSetting() As String = {"1", "1", "1", "0", _
                                       "1", "1", "2", "2", _
                                       "3", "4", "2", "2", _
                                       "3", "4", "0", "2"}
    ''' <summary>
    ''' pinTONFsw, pinTONMode and both pinTonVIDMode tables are indexed by TON_PIN_VALUE. For
    ''' example, pin value 4 gives "1200" for the switching frequency, mode 0 (DEM) and a VID step
    ''' of 0.005 in the lower Vboot range.
    ''' </summary>
    Private pinTONFsw() As String = {"600", "1000", "1400", "2000", _
                                     "1200", "1400", "1800", "2000", _
                                     "400", "600", "800", "1000", _
                                     "400", "1800", "1200", "800"}
    Private pinTONMode() As Integer = {1, 1, 1, 1, _
                                       0, 0, 0, 0, _
                                       0, 0, 0, 0, _
                                       1, 1, 1, 1}
    Private pinTonVIDMode0To1p5V() As Single = {0.005, 0.005, 0.01, 0.01, _
                                                0.005, 0.01, 0.01, 0.01, _
                                                0.01, 0.005, 0.005, 0.005, _
                                                0.01, 0.01, 0.005, 0.005}
    Private pinTonVIDMode1p6To1p8V() As Single = {0.01, 0.01, 0.01, 0.01, _
                                                  0.01, 0.01, 0.01, 0.01, _
                                                  0.01, 0.01, 0.01, 0.01, _
                                                  0.01, 0.01, 0.01, 0.01}
    ''' <summary>
    ''' The three pinVBT tables are indexed by VBOOT_PIN_VALUE. The Vboot strings rise from "1.50"
    ''' straight to "1.60", so the 1.6 threshold used when picking a VID table splits them cleanly.
    ''' </summary>
    Private pinVBTVboot() As String = {"0.00", "0.75", "0.80", "0.85", _
                                        "0.90", "0.95", "1.00", "1.05", _
                                        "1.10", "1.20", "1.25", "1.35", _
                                        "1.50", "1.60", "1.70", "1.80"}
    Private pinVBTOVP() As String = {"250", "150", "150", "150", _
                                        "200", "200", "200", "200", _
                                        "200", "200", "250", "250", _
                                        "300", "300", "350", "350"}
    Private pinVBTFOVP() As String = {"0.8", "1.0", "1.0", "1.0", _
                                        "1.2", "1.2", "1.2", "1.35", _
                                        "1.35", "1.5", "1.5", "1.8", _
                                        "1.8", "2.2", "2.2", "2.2"}
    ''' <summary>
    ''' Eight entries that are loaded into cboROVP only when relative OVP is enabled;
    ''' RELATIVE_OVP_THRESH then indexes them directly, so 3 selects "200".
    ''' </summary>
    Private relativeOVP() As String = {"50", "100", "150", "200", _
                                       "250", "300", "350", "400"}
    Private tabError As Boolean = False
    Private formError As Boolean = False
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' The original* sizes are placeholders; the Load handler overwrites them with the designer's
    ''' actual sizes. The summary* sizes are fixed.
    ''' </summary>
    Private originalFormSize As Size = New Size(773, 455)
    Private originalSplitterSize As Size = New Size(513, 416)
    Private originalSplitDistance As Integer = 369
    Private originalTabSize As Size = New Size(513, 369)
    Private summaryFormSize As Size = New Size(1049, 579)
    Private summarySplitterSize As Size = New Size(792, 540)
    Private summarySplitDistance As Integer = 493
    Private summaryTabSize As Size = New Size(787, 488)
    Private slewRateFast() As Integer = {10, 15, 20, 25, 30, 35, 40, 45, _
                                         50, 55, 60, 65, 70, 80, 85, 90}
    Private slewRateSlowRatio() As Single = {0.5, 0.25, 0.125, 0.0625}
    Private strIgnore As String = "00"
    Private strShutdown As String = "10000"
    Private strRetry As String = "10"
    Private strRestart As String = "11"


    Private currentCatagory As String = ""
    Private previousCatagory As String = ""
    Private lvwDecodeItem(52, 1) As String
    Private registerBuffer As Integer = 0
    Private localBuffer As Integer = 1
    ''' <summary>
    ''' Each row has five fields. Rows with "0" are section headings with empty remaining fields,
    ''' and rows with "1" are items. For "pmb" rows the last field is a PMBus command code in hex,
    ''' for example 40 for VOUT_OV_FAULT_LIMIT. The fourth field is 2 for the word-sized limit and
    ''' timing commands and 1 for the byte-sized response commands.
    ''' </summary>
    Private SummaryItem(,) As String = _
        {{"0", "General Settings", "", "", ""}, _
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
    ''' Length counts every element of the two-dimensional array, so 49 rows times 5 fields gives
    ''' 245, and dividing by 5 yields the row count, 49.
    ''' </summary>
    Private summaryItemLength As Integer = SummaryItem.Length / 5
#End Region

#Region " General Form Procedures "

    Private Sub BuildRegisterDictionary()

    End Sub

    ''' <summary>
    ''' InitialConfiguration must have at least 1024 entries, or the copy loop throws. Board,
    ''' SelectedGroupIndex and SelectedDeviceIndex must already identify the device being edited.
    ''' </summary>
    Public Sub New(ByVal InitialConfiguration() As String)

        'This call is required by the designer.
        InitializeComponent()

        For index As Integer = 0 To 1023
            DeviceInDesign.Buffer(index) = InitialConfiguration(index)
        Next
        ' The wizard sets no I2C or PMBus address: the device keeps the board's.
        DeviceInDesign.i2cAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        DeviceInDesign.LoopNumber(0).PMBusAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The sizes are captured here, after InitializeComponent has laid out the controls, so that
    ''' the resize logic keyed on formLoaded has real values to restore.
    ''' </summary>
    Private Sub TDA38640Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Capture the form load for the form_resize event
        formLoaded = True
        originalFormSize = Me.Size
        originalSplitterSize = Me.sptDesignWizard.Size
        originalSplitDistance = Me.sptDesignWizard.SplitterDistance
        originalTabSize = Me.tabDesignWizard.Size

        'Disable the minimize and maximize buttons
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = DeviceInDesign.PartNumber & " Wizard"

        'Configure the tabDesignWizard
        Me.tabDesignWizard.Appearance = TabAppearance.FlatButtons
        ' A one-pixel item height, fixed sizing and blank captions together hide the tab strip, so
        ' pages can only be changed by setting the selected tab in code.
        Me.tabDesignWizard.ItemSize = New Size(0, 1)
        Me.tabDesignWizard.SizeMode = TabSizeMode.Fixed
        For Each navigationTab As TabPage In Me.tabDesignWizard.TabPages
            navigationTab.Text = ""
        Next

        'Set up error provider icon to be centered to the left of the error provided control
        SetIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The second SetIconPadding call runs after this restore has chosen which of the paired
        ' controls (cboIccMax or nudIccMax, cboROVP or nudVoutOVFaultLimit) are visible.
        Call RestoreBasicSettings()

        'Set the error provider icon location, and start the error checking timer
        SetIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The timer is enabled last, so error checking never sees the blank state left by the
        ' cleanup.
        Me.tmrErrorProvider.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets every basic control, so that any lookup in RestoreBasicSettings that finds no
    ''' matching item leaves its control at index -1 or unchecked instead of showing a stale value.
    ''' Setting a NumericUpDown to 0 requires its Minimum to be 0 or less.
    ''' </summary>
    Private Sub CleanUpBasicSettings()
        Me.txtDeviceName.Text = ""
        Me.txtRailName.Text = ""
        Me.nudVin.Value = 0
        Me.cboAOCP.SelectedIndex = -1
        Me.cboZeroSettings.SelectedIndex = -1
        Me.nudSvidAddress.Value = 0
        Me.cboAllCallAddr.SelectedIndex = -1
        Me.radVR13.Checked = False
        Me.radVR14.Checked = False
        Me.cboVboot.SelectedIndex = -1
        Me.cboROVP.SelectedIndex = -1
        Me.cboFOVP.SelectedIndex = -1
        Me.cboFsw.SelectedIndex = -1
        Me.radFCCM.Checked = False
        Me.radDEM.Checked = False
    End Sub

    ''' <summary>
    ''' In test mode each control is enabled only when its override flag in the buffer is nonzero.
    ''' Outside test mode the basic controls are disabled, while the cboExt controls are left as
    ''' they are because only the test-mode branch touches them.
    ''' </summary>
    Private Sub EnableDisableControlsInTestMode()
        If (isTestMode) Then
            Me.cboROVP.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.ROVP_OVERRIDE_PIN))
            Me.cboFOVP.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.FOVP_OVERRIDE_PIN))
            Me.pnlFCCM.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.FCCM_OVERRIDE_PIN))
            Me.cboFsw.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.TON_OVERRIDE_PIN))
            Me.cboVboot.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.VBOOT_OVERRIDE_PIN))
            Me.cboZeroSettings.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.LCF_ZERO_OVERRIDE_PIN))
            Me.cboAOCP.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.ILIM_AOCP_OVERRIDE_PIN))

            Me.cboExtFsw.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.TON_OVERRIDE_PIN))
            Me.cboExtVboot.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.VBOOT_OVERRIDE_PIN))
            Me.cboExtAOCP.Enabled = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.ILIM_AOCP_OVERRIDE_PIN))
        Else
            Me.cboAOCP.Enabled = False
            Me.cboZeroSettings.Enabled = False
            Me.cboVboot.Enabled = False
            Me.cboROVP.Enabled = False
            Me.cboFOVP.Enabled = False
            Me.cboFsw.Enabled = False
            Me.pnlFCCM.Enabled = False
        End If
    End Sub

    Private Sub CleanUpExtendedSettings()
        Me.nudExtTonRise.Value = 0
        Me.cboExtFsw.SelectedIndex = -1
        Me.cboExtStartupCondition.SelectedIndex = -1
        Me.cboExtENPinBehavior.SelectedIndex = -1
        Me.cboExtOperation.SelectedIndex = -1
        Me.cboExtVboot.SelectedIndex = -1
        Me.nudExtVoutMax.Value = 0
        Me.nudExtMarginHigh.Value = 0
        Me.nudExtMarginLow.Value = 0
        Me.nudExtTransitionRate.Value = 0
        Me.cboExtOVFaultResponse.SelectedIndex = -1
        Me.cboExtUVFaultResponse.SelectedIndex = -1
        Me.nudExtOTWarnLimit.Value = 0
        Me.nudExtOTFaultLimit.Value = 0
        Me.cboExtAOCP.SelectedIndex = -1
        Me.cboExtDOCP.SelectedIndex = -1
        Me.nudExtDOCP.Value = 0
        Me.cboExtOCFaultResponse.SelectedIndex = -1
        Me.nudExtSvidAddress.Value = 0
        Me.cboExtAllCallAddr.SelectedIndex = -1
        Me.nudExtIccMax.Value = 0
        Me.nudExtPinMax.Value = 0
        Me.nudExtTempMax.Value = 0
        Me.nudExtAlertDelay.Value = 0
        Me.cboExtSlewRateFast.SelectedIndex = -1
        Me.cboExtSlewRateSlow.SelectedIndex = -1
        Me.radExtVR13.Checked = False
        Me.radExtVR14.Checked = False
        Me.radExt5mV.Checked = False
        Me.radExt10mV.Checked = False
    End Sub

    ''' <summary>
    ''' The order of steps matters. isTestMode must be set before the enable pass, DeviceMode before
    ''' the Icc Max branch, and the VID step from the protocol ID before the Vboot override
    ''' calculation uses it.
    ''' </summary>
    Private Sub RestoreBasicSettings()

        ' Cleanup all items on the form
        Call CleanUpBasicSettings()

        'Determine testmode
        isTestMode = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.TEST_IN_PROGRESS_RMAP))

        'Turn on or off the testmode overrides
        Call EnableDisableControlsInTestMode()

        'Set the max icc resolution and increment based on SVID
        If (GetBufferValue(MalibuRegisterModule.Malibu.SVID_MODE) = 1) Then
            ' DeviceMode is always set to one of two strings here, and the Icc Max branch below
            ' tests for exactly these strings.
            DeviceInDesign.DeviceMode = "SVID"
            Me.nudIccMax.DecimalPlaces = 0
            Me.nudIccMax.Increment = 1
        Else
            DeviceInDesign.DeviceMode = "PMBus"
            Me.nudIccMax.DecimalPlaces = 2
            Me.nudIccMax.Increment = 0.0625
        End If


        'Get the mode of the device from the device buffer
        voutMode = Sbin2Sng(Int2Bin(Math.Round(DecodeLinear11Value(&H20)), 5))

        'Set the Device and Rail Names to defaults
        If (DeviceInDesign.DeviceText <> "") Then
            txtDeviceName.Text = DeviceInDesign.DeviceText
        Else
            txtDeviceName.Text = DeviceInDesign.PartNumber
        End If
        txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText

        ' Set the Vin to what it was
        nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin

        ' Set Iout Max to what it was
        Dim iccMax As Single
        ' With the DOCP override flag clear, ILIM_PIN_VALUE is used directly as the cboIccMax
        ' index and the numeric box is hidden. Otherwise the numeric box shows the SVID register
        ' or the decoded PMBus limit, depending on mode.
        If (GetBufferValue(MalibuRegisterModule.Malibu.ILIM_DOCP_OVERRIDE_PIN) = 0) Then
            cboIccMax.SelectedIndex = GetBufferValue(MalibuRegisterModule.Malibu.ILIM_PIN_VALUE)
            Me.cboIccMax.Visible = True
            Me.nudIccMax.Visible = False
        Else
            If (DeviceInDesign.DeviceMode = "SVID") Then
                iccMax = GetBufferValue(MalibuRegisterModule.Malibu.SVID_ICC_MAX)
            ElseIf (DeviceInDesign.DeviceMode = "PMBus") Then
                ' Command 0x46 is the PMBus output overcurrent fault limit in Linear11, kept with its
                ' fraction for the 0.0625 A steps of PMBus mode.
                iccMax = DecodeLinear11Value(&H46)
            End If
            Me.nudIccMax.Value = iccMax
            Me.cboIccMax.Visible = False
            Me.nudIccMax.Visible = True
        End If

        ' Set the AOCP to what it was
        Dim AOCPIndex As Integer
        Dim pinILIMAOCPIndex As Integer
        If (GetBufferValue(MalibuRegisterModule.Malibu.ILIM_AOCP_OVERRIDE_PIN) = 0) Then
            ' The pin value picks a string from pinILIMAOCP; for example, pin 2 gives "20", and
            ' the first combo item whose text is "20" is selected.
            For AOCPIndex = 0 To cboAOCP.Items.Count - 1
                If (cboAOCP.Items(AOCPIndex).ToString() = pinILIMAOCP(GetBufferValue(MalibuRegisterModule.Malibu.ILIM_PIN_VALUE))) Then
                    Me.cboAOCP.SelectedIndex = AOCPIndex
                    Exit For
                End If
            Next
        Else
            ' In override mode the register value is an index, so for example 3 selects item 3,
            ' while 7 is clamped to 6.
            pinILIMAOCPIndex = GetBufferValue(MalibuRegisterModule.Malibu.AOCP_THRESH_SEL)
            ' Limit to appropriate index. If safety override pin, value can be up to 6.
            If (pinILIMAOCPIndex > 5) Then
                cboAOCP.SelectedIndex = 6
            Else
                cboAOCP.SelectedIndex = pinILIMAOCPIndex
            End If
        End If

        ' Set the zero setting to what it was
        Dim zeroSettingsIndex As Integer
        If (GetBufferValue(MalibuRegisterModule.Malibu.LCF_ZERO_OVERRIDE_PIN) = 0) Then
            For zeroSettingsIndex = 0 To cboZeroSettings.Items.Count - 1
                If (cboZeroSettings.Items(zeroSettingsIndex).ToString() = pinILIMZeroSetting(GetBufferValue(MalibuRegisterModule.Malibu.ILIM_PIN_VALUE))) Then
                    Me.cboZeroSettings.SelectedIndex = zeroSettingsIndex
                    Exit For
                End If
            Next
        Else
            ' In override mode the register value is used directly as the combo index, without a
            ' table lookup.
            Me.cboZeroSettings.SelectedIndex = GetBufferValue(MalibuRegisterModule.Malibu.LOOP_COMPENSATION_FILTER_ZERO_0)
        End If

        ' Set the SVID address
        Me.nudSvidAddress.Value = GetBufferValue(MalibuRegisterModule.Malibu.SVID_LOCAL_ADDRESS)

        ' Set the General Call Address
        Me.cboAllCallAddr.SelectedIndex = GetBufferValue(MalibuRegisterModule.Malibu.SVID_ALLCALL_ACT)

        ' Set the revision
        Select Case GetBufferValue(MalibuRegisterModule.Malibu.SVID_PROTOCOL_ID)
            Case 4
                Me.radVR13.Checked = True
                vidStep = 0.01
            Case 7
                Me.radVR13.Checked = True
                vidStep = 0.005
            Case 9
                Me.radVR14.Checked = True
                vidStep = 0.005
            Case 10
                Me.radVR14.Checked = True
                vidStep = 0.01
        End Select

        ' Set the Vboot
        Dim vbootIndex As Integer
        Dim pinVBTVbootIndex As Integer
        Dim vBoot As Single

        If (GetBufferValue(MalibuRegisterModule.Malibu.VBOOT_OVERRIDE_PIN) = 0) Then
            For vbootIndex = 0 To cboVboot.Items.Count - 1
                If cboVboot.Items(vbootIndex).ToString() = pinVBTVboot(GetBufferValue(MalibuRegisterModule.Malibu.VBOOT_PIN_VALUE)) Then
                    Me.cboVboot.SelectedIndex = vbootIndex
                    Exit For
                End If
            Next
            ' The VID step depends on the selected Vboot range for this device.
            If (GetBufferValue(MalibuRegisterModule.Malibu.TON_OVERRIDE_PIN) = 0) Then
                ' The pin branch overrides the protocol-based vidStep whenever the TON override
                ' flag is clear. For example, a selected Vboot of "1.20" is below 1.6, so TON pin
                ' 2 gives 0.01 from the lower-range table.
                If (CType(Me.cboVboot.SelectedItem.ToString(), Single) < 1.6) Then
                    vidStep = pinTonVIDMode0To1p5V(GetBufferValue(MalibuRegisterModule.Malibu.TON_PIN_VALUE))
                Else
                    vidStep = pinTonVIDMode1p6To1p8V(GetBufferValue(MalibuRegisterModule.Malibu.TON_PIN_VALUE))
                End If
            End If

        Else
            ' A register value of 254 means 0 V. A value of 0 leaves vBoot at its default of 0.
            ' Any other value n gives (n + 49) × vidStep; for example, n = 71 with a 0.01 step
            ' gives 1.2.
            pinVBTVbootIndex = GetBufferValue(MalibuRegisterModule.Malibu.SVID_VBOOT)
            If (pinVBTVbootIndex = 254) Then
                vBoot = 0
            Else
                If (pinVBTVbootIndex <> 0) Then
                    vBoot = (pinVBTVbootIndex + 49) * vidStep
                End If
            End If

            ' Items are converted with CSng and compared as numbers, so "1.20" and the computed
            ' 1.2 are compared as values, not as text.
            For vbootIndex = 0 To cboVboot.Items.Count - 1
                If vBoot = CSng(cboVboot.Items(vbootIndex)) Then
                    Me.cboVboot.SelectedIndex = vbootIndex
                    Exit For
                End If
            Next
        End If

        ' Set the ROVP (the ROVP register is set when loading/saving tabs and the Advanced.
        If (GetBufferValue(MalibuRegisterModule.Malibu.ROVP_OVERRIDE_PIN) = 0) Then
            Me.cboROVP.Visible = True
            Me.nudVoutOVFaultLimit.Visible = False
            ' cboROVP is refilled in every branch that shows it, because it holds either the pin
            ' OVP list or the relative OVP list. Its selected index only has meaning for the list
            ' loaded here.
            Me.cboROVP.Items.Clear()
            For index As Integer = 0 To pinVBTOVP.Length - 1
                Me.cboROVP.Items().Add(pinVBTOVP(index))
            Next
            ' pinVBTOVP contains repeated values, so the first equal item wins. For example, pin
            ' value 3 gives "150", which selects index 1.
            For vbootIndex = 0 To cboROVP.Items.Count - 1
                If cboROVP.Items(vbootIndex) = pinVBTOVP(GetBufferValue(MalibuRegisterModule.Malibu.VBOOT_PIN_VALUE)) Then
                    Me.cboROVP.SelectedIndex = vbootIndex
                    Exit For
                End If
            Next
        Else
            If (GetBufferValue(MalibuRegisterModule.Malibu.RELATIVE_OVP_THRESH_EN) <> 0) Then
                Me.cboROVP.Visible = True
                Me.nudVoutOVFaultLimit.Visible = False
                Me.cboROVP.Items.Clear()
                For index As Integer = 0 To relativeOVP.Length - 1
                    Me.cboROVP.Items.Add(relativeOVP(index))
                Next
                Me.cboROVP.SelectedIndex = GetBufferValue(MalibuRegisterModule.Malibu.RELATIVE_OVP_THRESH)
            Else
                Me.cboROVP.Visible = False
                Me.nudVoutOVFaultLimit.Visible = True
                ' Command 0x40 is the PMBus VOUT_OV_FAULT_LIMIT. It is shown as a numeric value
                ' when neither the pin table nor relative OVP applies.
                Me.nudVoutOVFaultLimit.Value = DecodeLinear16Value(&H40)
            End If
        End If

        ' Set the FOVP
        Dim fovpIndex As Integer
        If (GetBufferValue(MalibuRegisterModule.Malibu.FOVP_OVERRIDE_PIN) = 0) Then
            For fovpIndex = 0 To Me.cboFOVP.Items.Count - 1
                If cboFOVP.Items(fovpIndex).ToString() = pinVBTFOVP(GetBufferValue(MalibuRegisterModule.Malibu.VBOOT_PIN_VALUE)) Then
                    Me.cboFOVP.SelectedIndex = fovpIndex
                    Exit For
                End If
            Next
        Else
            ' FIXED_OVP_THRESH is used directly as the cboFOVP index.
            Me.cboFOVP.SelectedIndex = GetBufferValue(MalibuRegisterModule.Malibu.FIXED_OVP_THRESH)
        End If

        ' Set the Fsw
        Dim fswIndex As Integer
        Dim fSw As Integer
        If (GetBufferValue(MalibuRegisterModule.Malibu.TON_OVERRIDE_PIN) = 0) Then
            For fswIndex = 0 To cboFsw.Items.Count - 1
                If (cboFsw.Items(fswIndex).ToString() = pinTONFsw(GetBufferValue(MalibuRegisterModule.Malibu.TON_PIN_VALUE))) Then
                    cboFsw.SelectedIndex = fswIndex
                    Exit For
                End If
            Next
        Else
            ' Command 0x33 is the PMBus FREQUENCY_SWITCH in Linear11. It is rounded before
            ' matching, so a decoded 999.6 selects the "1000" item, and a value that matches no
            ' item leaves cboFsw blank.
            fSw = Math.Round(DecodeLinear11Value(&H33))
            For fswIndex = 0 To Me.cboFsw.Items.Count - 1
                If (fSw = CInt(Me.cboFsw.Items(fswIndex))) Then
                    Me.cboFsw.SelectedIndex = fswIndex
                    Exit For
                End If
            Next
        End If

        ' Set the FCCM mode
        If (GetBufferValue(MalibuRegisterModule.Malibu.FCCM_OVERRIDE_PIN) = 0) Then
            ' pinTONMode maps the TON pin to 1 for FCCM or 0 for DEM. For example, pin 4 gives 0,
            ' so DEM is checked. Both radios are set explicitly because the cleanup unchecked
            ' both.
            Me.radFCCM.Checked = Int2Bln(pinTONMode(GetBufferValue(MalibuRegisterModule.Malibu.TON_PIN_VALUE)))
            Me.radDEM.Checked = Not Int2Bln(pinTONMode(GetBufferValue(MalibuRegisterModule.Malibu.TON_PIN_VALUE)))
        Else
            ' In override mode the FCCM_MODE register decides the mode: nonzero checks FCCM and
            ' zero checks DEM.
            Me.radFCCM.Checked = Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.FCCM_MODE))
            Me.radDEM.Checked = Not Int2Bln(GetBufferValue(MalibuRegisterModule.Malibu.FCCM_MODE))

        End If

    End Sub

#End Region


End Class
