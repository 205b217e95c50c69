' Holds the setup and restore logic for a configuration wizard form for the TDA38740 part, editing
' a DeviceClass copy of the device's non-volatile memory. The constructor copies the caller's
' configuration strings into that device buffer, and the Load handler records the layout, hides
' the tab headers and calls RestoreBasicSettings. RestoreBasicSettings first clears the controls
' through CleanUpBasicSettings, then fills each one from the buffer. For most settings it checks
' an override-pin field: 0 means the value is read from a 16-entry pin table indexed by a pin
' value, otherwise from a register field or a decoded Linear11/Linear16 word. The error-provider
' timer starts only after the restore, so it only sees filled controls.
Imports TahoeGUI.MalibuRegisterModule
Imports TahoeGUI.UtilityModule
Partial Public Class TDA38740Wizard
    Inherits System.Windows.Forms.Form

    Private Sub BuildRegisterDictionary()

    End Sub

    ''' <summary>
    ''' InitialConfiguration must hold at least DeviceMemoryLength entries, or the loop throws
    ''' IndexOutOfRangeException. Field initializers such as DeviceInDesign run before this body, so
    ''' the buffer exists when it is written.
    ''' </summary>
    Public Sub New(ByVal InitialConfiguration() As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        For i As Integer = 0 To DeviceMemoryLength - 1
            DeviceInDesign.Buffer(i) = InitialConfiguration(i) 'Return contents of device's Non Volatile Memory - INCLUDING THE ASSIGNED ADDRESS 
        Next i


    End Sub


    Dim deviceName As String = ""
    Dim loopName As String = ""
    Dim DeviceInDesign As New DeviceClass(DeviceClassConstants.PN_TDA38740)

    ''' <summary>
    ''' Holds 21 distinct address values.
    ''' </summary>
    Dim lstInvalidAddress As New List(Of Integer)(New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, 120, 121, 122, 123, 124, 125, 126, 127})    'List of invalid addresses for current board (TDA38740)

    ''' <summary>
    ''' Each pin table has 16 entries indexed by the same pin value read from the buffer. For
    ''' example, an ILIM pin value of 3 gives AOCP "10" here and zero setting "0" in the next table.
    ''' </summary>
    Dim pinILIMAOCP() As String = {"15", "15", "20", "10", "15", "20", "25", "30", "40", "50", "25", "30", "40", "50", "10", "30"}
    Dim pinILIMZeroSetting() As String = {"1", "1", "1", "0", "1", "1", "2", "2", "3", "4", "2", "2", "3", "4", "0", "2"}
    ''' <summary>
    ''' pinTONFsw and pinTONMode share the TON pin index, so one pin value sets both frequency and
    ''' mode: 0 gives "600" with mode 1 (FCCM), and 4 gives "1200" with mode 0 (DEM).
    ''' </summary>
    Dim pinTONFsw() As String = {"600", "1000", "1400", "2000", "1200", "1400", "1800", "2000", "400", "600", "800", "1000", "400", "1800", "1200", "800"}
    Dim pinTONMode() As Integer = {1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1}
    ''' <summary>
    ''' The three VBT tables share the VBOOT pin index. For example, 6 gives Vboot "1.00", OVP "200"
    ''' and FOVP "1.35". The OVP table repeats values, so its matches depend on the first equal
    ''' item.
    ''' </summary>
    Dim pinVBTVboot() As String = {"0.70", "0.75", "0.80", "0.85", "0.90", "0.95", "1.00", "1.05", "1.10", "1.20", "1.25", "1.35", "1.50", "1.65", "1.80", "2.50"}
    Dim pinVBTOVP() As String = {"250", "150", "150", "150", "200", "200", "200", "200", "200", "200", "250", "250", "300", "300", "350", "300"}
    Dim pinVBTFOVP() As String = {"0.8", "1.0", "1.0", "1.2", "1.2", "1.2", "1.35", "1.35", "1.35", "1.5", "1.5", "1.8", "1.8", "2.2", "2.2", "2.85"}
    ''' <summary>
    ''' In register mode with relative OVP enabled, these eight strings fill cboROVP, and
    ''' RELATIVE_OVP_THRESH is used directly as the index.
    ''' </summary>
    Dim relativeOVP() As String = {"50", "100", "150", "200", "250", "300", "350", "400"}

    Dim tabError As Boolean = False 'Indicate if the tab page contains addtional error
    Dim formError As Boolean = False 'Indicate if the form contains addtional error

    Dim formLoaded As Boolean = False


    ''' <summary>
    ''' Load overwrites these four with the form's measured layout, so the literals hold only until
    ''' the form first loads.
    ''' </summary>
    Dim originalFormSize As New Size(773, 455)
    Dim originalSplitterSize As New Size(513, 416)
    Dim originalSplitDistance As Integer = 369
    Dim originalTabSize As New Size(513, 369)

    Dim summaryFormSize As New Size(1049, 579)
    Dim summarySplitterSize As New Size(792, 540)
    Dim summarySplitDistance As Integer = 493
    Dim summaryTabSize As New Size(787, 488)


    ''' <summary>
    ''' Sixteen fast slew-rate steps and four slow-rate ratios (1/2 down to 1/16).
    ''' </summary>
    Dim slewRateFast() As Integer = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
    Dim slewRateSlowRatio() As Single = {1 / 2, 1 / 4, 1 / 8, 1 / 16}

    Dim strIgnore As String = "00"
    Dim strShutdown As String = "10000"
    Dim strRetry As String = "10"
    Dim strRestart As String = "11"


    Dim currentCatagory As String = ""
    Dim previousCatagory As String = ""

    Dim lvwDecodeItem(,) As String = New String(52, 1) {}    'Used for display purpose, the content will be imported from SummaryItem array (copy first 2 elements)
    Dim registerBuffer As Integer = 0 'registerBuffer = 0 if the command is executed immediately, if = 1, the command code(s) will be buffered and can be executed by a later call.
    Dim localBuffer As Integer = 1

    ''' <summary>
    ''' Each row has five columns. Column 0 is "0" for a category header and "1" for an item; column
    ''' 1 is the display text. Column 2 is a tag such as "pmb" or "vboot", and columns 3 and 4 are
    ''' filled only for register-backed rows, with column 3 "1" for fault-response rows and "2" for
    ''' the others.
    ''' </summary>
    Dim SummaryItem(,) As String = {{"0", "General Settings", "", "", ""}, {"1", "Actual PMBus Address", "PMBus", "", ""}, {"1", "Actual I2C Address", "I2C", "", ""}, {"1", "FCCM Mode", "FCCM", "", ""}, {"1", "Vin Supply", "Vin", "", ""}, _
                                    {"1", "Switch Frequency", "Fsw", "", ""}, {"0", "Startup & Shutdown Conditions", "", "", ""}, {"1", "Startup Conditions", "Startup", "", ""}, {"1", "Enable Pin Polarity", "EN", "", ""}, {"1", "Startup Delay", "pmb", "2", "60"}, _
                                    {"1", "Startup rise Time", "pmb", "2", "61"}, {"1", "Shutdown Delay", "pmb", "2", "64"}, {"1", "Shutdown Fall Time", "pmb", "2", "65"}, {"1", "Enable Pin Behavior", "Shutdown", "", ""}, {"0", "Output voltage Limits", "", "", ""}, _
                                    {"1", "Vout OV Fault Limit", "pmb", "2", "40"}, {"1", "Vout OV Fault response", "pmb", "1", "41"}, {"1", "Vout OV Warn Limit", "pmb", "2", "42"}, {"1", "Vout UV Warn Limit", "pmb", "2", "43"}, {"1", "Vout UV Fault Limit", "pmb", "2", "44"}, _
                                    {"1", "Vout UV Fault response", "pmb", "1", "45"}, {"0", "Ouput Current Limits", "", "", ""}, {"1", "Iout OC fault Limit", "pmb", "2", "46"}, {"1", "Iout OC Fault response", "pmb", "1", "47"}, {"1", "Iout OC Warn Limit", "pmb", "2", "4A"}, {"0", "Temperature Limits", "", "", ""}, {"1", "Temp OT Fault Limit", "pmb", "2", "4F"}, {"1", "Temp OT Fault response", "pmb", "1", "50"}, {"1", "Temp OT Warn Limit", "pmb", "2", "51"}, {"0", "Input Voltage Limits", "", "", ""}, {"1", "Vin OV Fault Limit", "pmb", "2", "55"}, _
                                    {"1", "Vin OV Fault Response", "pmb", "1", "56"}, {"1", "Vin On Threshold", "pmb", "2", "35"}, {"1", "Vin Off Threshold", "pmb", "2", "36"}, {"0", "Vout Settings", "", "", ""}, {"1", "Vboot Voltage", "vboot", "2", "75"}, {"1", "Vout Scale Loop Factor", "pmb", "2", "29"}, {"1", "Vout Margin High", "pmb", "2", "25"}, {"1", "Vout Margin Low", "pmb", "2", "26"}, {"1", "Vout Transition Rate", "pmb", "2", "27"}}
    ''' <summary>
    ''' Length of a two-dimensional array counts every element, so dividing by the column count
    ''' gives the rows: 200 / 5 = 40.
    ''' </summary>
    Dim summaryItemLength As Integer = (SummaryItem.Length / 5)


    Private Sub TDA38640Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Executes when the form is loaded.

        formLoaded = True

        ' Captures the designer layout at load time, replacing the literal defaults above.
        originalFormSize = Me.Size
        originalSplitterSize = sptDesignWizard.Size
        originalSplitDistance = sptDesignWizard.SplitterDistance
        originalTabSize = tabDesignWizard.Size

        'Disable maximize and minimize
        Me.MaximizeBox = False
        Me.MinimizeBox = False

        'Set form name 


        Me.Text = DeviceInDesign.PartNumber & " Wizard"

        'Hide the tab buttons
        tabDesignWizard.Appearance = TabAppearance.FlatButtons
        ' With FlatButtons, a fixed size mode and a 0-by-1 item size, plus the blank page texts
        ' below, the tab strip all but vanishes. Pages are then switched only from code.
        tabDesignWizard.ItemSize = New Size(0, 1)
        tabDesignWizard.SizeMode = TabSizeMode.Fixed
        For Each page As TabPage In tabDesignWizard.TabPages
            page.Text = ""
        Next

        ''Setup error provider
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ''Restore basic setting from buffer
        RestoreBasicSettings()

        'Setup error detector
        tmrErrorProvider.Enabled = True
    End Sub

    ''' <summary>
    ''' Blanks every basic-settings control so that a lookup later in the restore that finds no
    ''' match leaves the control empty rather than stale.
    ''' </summary>
    Private Sub CleanUpBasicSettings()
        txtDeviceName.Text = ""
        txtRailName.Text = ""
        nudVin.Value = 0
        cboAOCP.SelectedIndex = -1
        cboZeroSettings.SelectedIndex = -1
        radVR13.Checked = False
        radVR14.Checked = False
        cboVboot.SelectedIndex = -1
        cboROVP.SelectedIndex = -1
        cboFOVP.SelectedIndex = -1
        cboFsw.SelectedIndex = -1
        radFCCM.Checked = False
        radDEM.Checked = False

        ' An override-pin field of 0 means the setting comes from a hardware pin, so its control
        ' is disabled. This routine only disables; nothing here sets Enabled back to True.
        If GetBufferValue(Malibu.ROVP_OVERRIDE_PIN) = 0 Then cboROVP.Enabled = False
        If GetBufferValue(Malibu.FOVP_OVERRIDE_PIN) = 0 Then cboFOVP.Enabled = False
        If GetBufferValue(Malibu.FCCM_OVERRIDE_PIN) = 0 Then pnlFCCM.Enabled = False
        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 0 Then cboFsw.Enabled = False
        If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 0 Then cboVboot.Enabled = False
        If GetBufferValue(Malibu.LCF_ZERO_OVERRIDE_PIN) = 0 Then cboZeroSettings.Enabled = False
        If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 0 Then cboAOCP.Enabled = False

    End Sub

    ''' <summary>
    ''' Mirrors CleanUpBasicSettings for the extended-settings controls, including default "00"
    ''' address texts. Only three controls are pin-dependent here.
    ''' </summary>
    Private Sub CleanUpExtendedSettings()
        nudExtI2CAddress.Value = 0
        nudExtPMBusAddress.Value = 0
        nudExtTonRise.Value = 0
        cboExtFsw.SelectedIndex = -1
        cboExtStartupCondition.SelectedIndex = -1
        cboExtENPinBehavior.SelectedIndex = -1

        cboExtOperation.SelectedIndex = -1
        chkExtUseExtAddressOffset.Checked = False
        txtExtAddrOffset.Text = "00"
        lblExtActualI2CAddr.Text = "00"
        lblExtActualPMBusAddr.Text = "00"

        cboExtVoutScaleLoop.SelectedIndex = -1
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

        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 0 Then cboExtFsw.Enabled = False
        If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 0 Then cboExtVboot.Enabled = False
        If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 0 Then cboExtAOCP.Enabled = False
    End Sub

    ''' <summary>
    ''' Calls CleanUpBasicSettings first, then fills each control. For pin-controlled settings it
    ''' matches the pin-table text against the combo item text; for register-controlled ones it uses
    ''' a field as the index or compares a decoded value.
    ''' </summary>
    Private Sub RestoreBasicSettings()
        Dim item As Integer
        Dim bufferTempValue As Single 'Temporary store the 16 bit integer that error occur

        CleanUpBasicSettings()

        DeviceInDesign.DeviceMode = "PMBus"

        'DOCP is number is display in ampere
        nudDOCP.DecimalPlaces = 2
        nudDOCP.Increment = 0.0625
        ' voutMode is assigned here, before the DecodeLinear16Value calls for VOUT_COMMAND and
        ' VOUT_OV_FAULT_LIMIT further down.
        voutMode = Sbin2Sng(Int2Bin(DecodeLinear11Value(Data.VOUT_MODE), 5))    'convert the mantissa of vout_mode in integer to binary s, convert binary s to signed integer

        'Set Device Name
        If DeviceInDesign.DeviceText <> "" Then
            txtDeviceName.Text = DeviceInDesign.DeviceText
        Else
            txtDeviceName.Text = DeviceInDesign.PartNumber
        End If

        'Set Rail Name
        txtRailName.Text = DeviceInDesign.LoopNumber(Addr.LoopA).LoopText

        'Set Nominal Input Voltage
        nudVin.Value = DeviceInDesign.LoopNumber(Addr.LoopA).nudVin


        ''Set Current limit
        'DOCP
        If GetBufferValue(Malibu.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            ' In pin mode the raw ILIM pin value is the combo index; otherwise the decoded limit
            ' goes to the numeric box. Exactly one of the two controls is left visible.
            cboDOCP.SelectedIndex = GetBufferValue(Malibu.ILIM_PIN_VALUE)
            cboDOCP.Visible = True
            nudDOCP.Visible = False
        Else
            nudDOCP.Value = DecodeLinear11Value(Data.IOUT_OC_FAULT_LIMIT)
            nudDOCP.Visible = True
            cboDOCP.Visible = False
        End If

        'AOCP
        If GetBufferValue(Malibu.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            ' The AOCP text comes from pinILIMAOCP at the ILIM pin value, then the first combo
            ' item with that text is selected. No match leaves the combo cleared.
            For item = 0 To cboAOCP.Items.Count - 1
                If cboAOCP.Items(item).ToString = pinILIMAOCP(GetBufferValue(Malibu.ILIM_PIN_VALUE)) Then
                    cboAOCP.SelectedIndex = item
                    Exit For
                End If
            Next
        Else
            Dim bufferValue As Integer = GetBufferValue(Malibu.AOCP_THRESH_SEL)
            ' Register values above 5 collapse to index 6, so 7 selects item 6 while 3 selects
            ' item 3. cboAOCP must hold at least seven items.
            If bufferValue > 5 Then
                cboAOCP.SelectedIndex = 6
            Else
                cboAOCP.SelectedIndex = bufferValue
            End If
        End If

        If GetBufferValue(Malibu.LCF_ZERO_OVERRIDE_PIN) = 0 Then
            For item = 0 To cboZeroSettings.Items.Count - 1
                ' Uses the same ILIM pin value as AOCP, so one pin sets both: pin 5 gives AOCP
                ' "20" and zero setting "1".
                If cboZeroSettings.Items(item).ToString = pinILIMZeroSetting(GetBufferValue(Malibu.ILIM_PIN_VALUE)) Then
                    cboZeroSettings.SelectedIndex = item
                    Exit For
                End If
            Next
        Else
            cboZeroSettings.SelectedIndex = GetBufferValue(Malibu.LOOP_COMPENSATION_FILTER_ZERO_0)
        End If

        ' ''Set Actual I2C, PMBus Address
        nudI2cAddress.Value = GetBufferValue(Malibu.I2C_DEVICE_ADDR)
        nudPMBusAddress.Value = GetBufferValue(Malibu.PMB_DEVICE_ADDR)
        ' The register field disables the offset, so the checkbox shows its inverse.
        chkAddressOffset.Checked = Not Int2Bln(GetBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET))

        txtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
        ' Actual address = base + hex offset, shown as two hex digits. For example, base 0x10 with
        ' offset "08" gives 0x18 and shows "18", and a result of 0xA shows "0A".
        lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&H" + txtAddrOffset.Text)).PadLeft(2, "0")
        lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&H" + txtAddrOffset.Text)).PadLeft(2, "0")

        ''Set Vid Step
        Select Case GetBufferValue(Malibu.SVID_PROTOCOL_ID)
            ' Only protocol IDs 4, 7, 9 and 10 are handled. Any other ID leaves both radio buttons
            ' cleared and vidStep unchanged.
            Case 4
                radVR13.Checked = True
                vidStep = 1 / 100
            Case 7
                radVR13.Checked = True
                vidStep = 1 / 200
            Case 9
                radVR14.Checked = True
                vidStep = 1 / 200
            Case 10
                radVR14.Checked = True
                vidStep = 1 / 100
        End Select

        ''Set Voltage loop scale factor
        Dim voutScaleLoop As Single = DecodeLinear11Value(Data.VOUT_SCALE_LOOP)
        For item = 0 To cboVoutScaleLoop.Items.Count - 1
            ' Exact Single equality with the decoded value; an unmatched scale factor leaves the
            ' combo blank.
            If CSng(cboVoutScaleLoop.Items(item)) = voutScaleLoop Then
                cboVoutScaleLoop.SelectedIndex = item
                Exit For
            End If
        Next

        ''Set Voltage reference VBOOT
        If GetBufferValue(Malibu.VBOOT_OVERRIDE_PIN) = 0 Then
            For item = 0 To cboVboot.Items.Count - 1
                If cboVboot.Items(item).ToString = pinVBTVboot(GetBufferValue(Malibu.VBOOT_PIN_VALUE)) Then
                    cboVboot.SelectedIndex = item
                    Exit For
                End If
            Next
        Else
            bufferTempValue = DecodeLinear16Value(Data.VOUT_COMMAND)
            For item = 0 To cboVboot.Items.Count - 1
                ' The decoded value is rounded to the two decimals of the list text before the
                ' Single comparison. An unmatched value leaves the combo cleared.
                If CSng(Math.Round(bufferTempValue, 2)) = CSng(cboVboot.Items.Item(item)) Then
                    cboVboot.SelectedIndex = item
                    Exit For
                End If
            Next
        End If


        ''Set OVP
        If GetBufferValue(Malibu.ROVP_OVERRIDE_PIN) = 0 Then 'If the OVP use pre-defined VBOOT factor 
            cboROVP.Visible = True
            nudVoutOVFaultLimit.Visible = False
            lblROVP.Visible = True
            lblVoutOVFaultLimit.Visible = False
            ' The items are rebuilt on each restore, so the list always matches the mode chosen
            ' here. In pin mode the 16-entry table is loaded and the first item equal to the pin's
            ' entry is chosen. For example, pin 2 ("150") selects item 1, because item 1 is also
            ' "150".
            cboROVP.Items.Clear()
            For i As Integer = 0 To pinVBTOVP.Length - 1
                cboROVP.Items.Add(pinVBTOVP(i))
            Next

            For item = 0 To cboROVP.Items.Count - 1
                If cboROVP.Items(item) = pinVBTOVP(GetBufferValue(Malibu.VBOOT_PIN_VALUE)) Then
                    cboROVP.SelectedIndex = item
                    Exit For
                End If
            Next


        Else    'the OVP is defined in register
            ' A nonzero enable field shows the relative-threshold list. Otherwise the absolute
            ' limit is decoded into the numeric box and the combo is hidden.
            If GetBufferValue(Malibu.RELATIVE_OVP_THRESH_EN) <> 0 Then
                cboROVP.Visible = True
                nudVoutOVFaultLimit.Visible = False
                lblROVP.Visible = True
                lblVoutOVFaultLimit.Visible = False
                cboROVP.Items.Clear()
                For i As Integer = 0 To relativeOVP.Length - 1
                    cboROVP.Items.Add(relativeOVP(i))
                Next

                cboROVP.SelectedIndex = GetBufferValue(Malibu.RELATIVE_OVP_THRESH)

            Else
                cboROVP.Visible = False
                nudVoutOVFaultLimit.Visible = True
                nudVoutOVFaultLimit.Value = DecodeLinear16Value(Data.VOUT_OV_FAULT_LIMIT)
                lblROVP.Visible = False
                lblVoutOVFaultLimit.Visible = True
            End If

        End If


        If GetBufferValue(Malibu.FOVP_OVERRIDE_PIN) = 0 Then 'if OVP use pre-defined VBOOT factor
            For item = 0 To cboFOVP.Items.Count - 1
                If cboFOVP.Items(item).ToString = pinVBTFOVP(GetBufferValue(Malibu.VBOOT_PIN_VALUE)) Then
                    cboFOVP.SelectedIndex = item
                    Exit For
                End If
            Next
        Else                'if OVP is defined in register
            ' In register mode the FIXED_OVP_THRESH field is the combo index directly.
            cboFOVP.SelectedIndex = GetBufferValue(Malibu.FIXED_OVP_THRESH)
        End If


        ''Set Switching frequency
        If GetBufferValue(Malibu.TON_OVERRIDE_PIN) = 0 Then  'If Fsw is determined by the pin
            For item = 0 To cboFsw.Items.Count - 1
                If cboFsw.Items(item).ToString = pinTONFsw(GetBufferValue(Malibu.TON_PIN_VALUE)) Then
                    cboFsw.SelectedIndex = item
                    Exit For
                End If
            Next
        Else
            ' The decoded frequency becomes an Integer before it is compared with each combo item.
            ' Only a frequency equal to an item selects it; otherwise the combo stays blank.
            Dim fswValue As Integer = DecodeLinear11Value(Data.FREQUENCY_SWITCH)
            For item = 0 To cboFsw.Items.Count - 1
                If fswValue = cboFsw.Items(item) Then
                    cboFsw.SelectedIndex = item
                    Exit For
                End If
            Next
        End If

        If GetBufferValue(Malibu.FCCM_OVERRIDE_PIN) = 0 Then ' if FCCM controlled by the pin
            'Set FCCM and DEM
            radFCCM.Checked = Int2Bln(pinTONMode(GetBufferValue(Malibu.TON_PIN_VALUE)))
            radDEM.Checked = Not Int2Bln(pinTONMode(GetBufferValue(Malibu.TON_PIN_VALUE)))
        Else
            radFCCM.Checked = Int2Bln(GetBufferValue(Malibu.FCCM_MODE))
            radDEM.Checked = Not Int2Bln(GetBufferValue(Malibu.FCCM_MODE))
        End If

    End Sub

End Class
