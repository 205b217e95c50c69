' Implements a device-configuration wizard form that fills its basic-settings controls from a
' 1024-entry configuration buffer. The constructor copies the caller's buffer into DeviceInDesign
' before the form loads. Load then records the real layout sizes, hides the tab strip and calls
' RestoreBasicSettings, which first clears every control through CleanUpBasicSettings. For each
' setting, an override flag of 0 means the value is pin-strapped and is looked up in one of the
' 16-entry pin tables by the pin value. Any other flag value means the setting comes from a
' register field or from a decoded command value.
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.DeviceListModule
Imports TahoeGUI.MalibuR1RegisterModule
Imports TahoeGUI.FormattingModule
Imports System.Drawing.Drawing2D

Partial Public Class TDA38740R1Wizard
    Inherits System.Windows.Forms.Form

    Dim deviceName As String = ""
    Dim loopName As String = ""
    ''' <summary>
    ''' Holds the configuration buffer and the device metadata (part number, device text, loop text,
    ''' address offset) that the form reads.
    ''' </summary>
    Dim DeviceInDesign As New DeviceClass(DeviceClassConstants.PN_TDA38740R1)
    Dim lstInvalidAddress As New List(Of Integer)(New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, 120, 121, 122, 123, 124, 125, 126, 127})
    ''' <summary>
    ''' The pin tables below each hold 16 entries, one per pin value from 0 to 15. They are strings
    ''' so they can be matched against ComboBox item text. For example, ILIM pin value 3 maps to
    ''' AOCP "10" and zero setting "0".
    ''' </summary>
    Dim pinILIMAOCP() As String = {"15", "15", "20", "10", "15", "20", "25", "30", "40", "50", "25", "30", "40", "50", "10", "30"}
    Dim pinILIMZeroSetting() As String = {"1", "1", "1", "0", "1", "1", "2", "2", "3", "4", "2", "2", "3", "4", "0", "2"}
    ''' <summary>
    ''' pinTONFsw and pinTONMode are both indexed by TON_PIN_VALUE, so one pin value sets both the
    ''' switching frequency and the FCCM/DEM mode.
    ''' </summary>
    Dim pinTONFsw() As String = {"600", "1000", "1400", "2000", "1200", "1400", "1800", "2000", "400", "600", "800", "1000", "400", "1800", "1200", "800"}
    Dim pinTONMode() As Integer = {1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1}
    ''' <summary>
    ''' The three pinVBT tables are all indexed by VBOOT_PIN_VALUE, so Vboot, ROVP and FOVP are all
    ''' derived from the same pin.
    ''' </summary>
    Dim pinVBTVboot() As String = {"0.70", "0.75", "0.80", "0.85", "0.90", "0.95", "1.00", "1.05", "1.10", "1.20", "1.25", "1.35", "1.50", "1.65", "1.80", "2.50"}
    Dim pinVBTOVP() As String = {"250", "150", "150", "150", "200", "200", "200", "200", "200", "200", "250", "250", "300", "300", "350", "300"}
    Dim pinVBTFOVP() As String = {"0.8", "1.0", "1.0", "1.2", "1.2", "1.2", "1.35", "1.35", "1.35", "1.5", "1.5", "1.8", "1.8", "2.2", "2.2", "2.85"}
    ''' <summary>
    ''' These eight entries replace the cboROVP items when relative OVP is enabled, and
    ''' RELATIVE_OVP_THRESH is then used directly as the item index.
    ''' </summary>
    Dim relativeOVP() As String = {"50", "100", "150", "200", "250", "300", "350", "400"}
    Dim tabError As Boolean = False
    Dim formError As Boolean = False
    Dim formLoaded As Boolean = False

    ''' <summary>
    ''' These defaults are overwritten in Load by the sizes the designer actually produced.
    ''' </summary>
    Dim originalFormSize As New Size(773, 455)
    Dim originalSplitterSize As New Size(513, 416)
    Dim originalSplitDistance As Integer = 369
    Dim originalTabSize As New Size(513, 369)

    Dim summaryFormSize As New Size(1049, 579)
    Dim summarySplitterSize As New Size(792, 540)
    Dim summarySplitDistance As Integer = 493
    Dim summaryTabSize As New Size(787, 488)

    Dim slewRateFast() As Integer = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
    Dim slewRateSlowRatio() As Single = {0.5, 0.25, 0.125, 0.0625}
    Dim strIgnore As String = "00"
    Dim strShutdown As String = "10000"
    Dim strRetry As String = "10"
    Dim strRestart As String = "11"

    Dim currentCatagory As String = ""
    Dim previousCatagory As String = ""

    ''' <summary>
    ''' Declared with upper bounds 52 and 1, giving 53 rows of two strings.
    ''' </summary>
    Dim lvwDecodeItem(52, 1) As String
    Dim registerBuffer As Integer = 0
    Dim localBuffer As Integer = 1

    ''' <summary>
    ''' Each row has five columns: level ("0" for a heading, "1" for an item), label, source kind,
    ''' width ("1" or "2"), and a hex command code for rows of the "pmb" and "vboot" kinds.
    ''' </summary>
    Dim SummaryItem(,) As String = { _
    {"0", "General Settings", "", "", ""}, _
    {"1", "Actual PMBus Address", "PMBus", "", ""}, _
    {"1", "Actual I2C Address", "I2C", "", ""}, _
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
    {"1", "Vout Transition Rate", "pmb", "2", "27"} _
    }

    ''' <summary>
    ''' Length counts every element (40 rows × 5 = 200), so dividing by the column count yields the
    ''' 40 rows. The Double result of "/" is converted implicitly to Integer.
    ''' </summary>
    Dim summaryItemLength As Integer = SummaryItem.Length / 5


    Private Sub BuildRegisterDictionary()
    End Sub

    ''' <summary>
    ''' InitialConfiguration must hold at least 1024 entries, otherwise the copy loop throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Sub New(ByVal InitialConfiguration() As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        For i As Integer = 0 To 1023
            ' The buffer is filled here, before Load runs, so RestoreBasicSettings reads the
            ' caller's configuration and not a blank device.
            DeviceInDesign.Buffer(i) = InitialConfiguration(i)
        Next

    End Sub

    Private Sub TDA38640Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        formLoaded = True
        ' Replaces the hard-coded original sizes with the real ones so they can be restored later.
        originalFormSize = Me.Size
        originalSplitterSize = sptDesignWizard.Size
        originalSplitDistance = sptDesignWizard.SplitterDistance

        originalTabSize = tabDesignWizard.Size

        Me.MaximizeBox = False
        Me.MinimizeBox = False

        Me.Text = DeviceInDesign.PartNumber & " Wizard"

        ' With flat buttons, a fixed item size one pixel high and empty captions, the tab headers
        ' effectively vanish, so pages can only be switched from code.
        tabDesignWizard.Appearance = TabAppearance.FlatButtons
        tabDesignWizard.ItemSize = New Size(0, 1)
        tabDesignWizard.SizeMode = TabSizeMode.Fixed
        For Each tp As TabPage In tabDesignWizard.TabPages
            tp.Text = ""
        Next

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ' Controls are populated before the error-provider timer starts.
        RestoreBasicSettings()

        tmrErrorProvider.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets every basic control to empty (SelectedIndex -1), so any value that fails to match
    ''' later stays blank instead of stale. Controls whose override flag is 0 are disabled because
    ''' their values come from pins. Nothing here re-enables a control once it has been disabled.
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

        If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 0 Then
            cboROVP.Enabled = False
        End If

        If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 0 Then
            cboFOVP.Enabled = False
        End If

        If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 0 Then
            pnlFCCM.Enabled = False
        End If

        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            cboFsw.Enabled = False
        End If

        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            cboVboot.Enabled = False
        End If

        If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 0 Then
            cboZeroSettings.Enabled = False
        End If

        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            cboAOCP.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Does the same reset for the extended-settings controls, with address labels shown as
    ''' two-digit hex "00".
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

        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            cboExtFsw.Enabled = False
        End If

        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            cboExtVboot.Enabled = False
        End If

        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            cboExtAOCP.Enabled = False
        End If

    End Sub

    Private Sub RestoreBasicSettings()

        Dim idx As Integer

        ' Clearing first means every lookup loop below only has to set a selection when it finds a
        ' match.
        CleanUpBasicSettings()

        DeviceInDesign.DeviceMode = "PMBus"
        nudDOCP.DecimalPlaces = 2
        ' A step of 1/16 is shown to two decimals, so 0.0625 displays as 0.06.
        nudDOCP.Increment = 0.0625

        voutMode = Sbin2Sng(Int2Bin(DecodeLinear11Value(&H20), 5))

        ' Falls back to the part number when no device text has been stored.
        If DeviceInDesign.DeviceText <> "" Then
            txtDeviceName.Text = DeviceInDesign.DeviceText
        Else
            txtDeviceName.Text = DeviceInDesign.PartNumber
        End If

        txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText

        nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin

        ' In pin mode the raw ILIM pin value is used directly as the cboDOCP index. Otherwise the
        ' numeric value decoded from command 0x46 is shown. Exactly one of the two controls is
        ' visible.
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            cboDOCP.SelectedIndex = GetBufferValue(MalibuR1.ILIM_PIN_VALUE)
            cboDOCP.Visible = True
            nudDOCP.Visible = False
        Else
            nudDOCP.Value = DecodeLinear11Value(&H46)
            nudDOCP.Visible = True
            cboDOCP.Visible = False
        End If


        ' In pin mode the AOCP text is taken from the ILIM pin table and the first item with
        ' identical text is selected. If no item matches, the selection stays at -1.
        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            For idx = 0 To cboAOCP.Items.Count - 1
                If cboAOCP.Items(idx).ToString = pinILIMAOCP(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboAOCP.SelectedIndex = idx
                    Exit For
                End If
            Next

        Else
            Dim aocpSel As Integer = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)
            ' Register values above 5 all map to index 6. For example, a field value of 9 selects
            ' index 6, while 4 selects index 4.
            If aocpSel > &H5 Then
                cboAOCP.SelectedIndex = &H6
            Else
                cboAOCP.SelectedIndex = aocpSel
            End If
        End If

        If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 0 Then
            For idx = 0 To cboZeroSettings.Items.Count - 1
                If cboZeroSettings.Items(idx).ToString = pinILIMZeroSetting(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboZeroSettings.SelectedIndex = idx
                    Exit For
                End If
            Next
        Else
            ' The register field is used as the index directly, unlike the pin path, which matches
            ' on text.
            cboZeroSettings.SelectedIndex = GetBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0)
        End If

        'Device Addressing
        nudI2cAddress.Value = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)
        nudPMBusAddress.Value = GetBufferValue(MalibuR1.PMB_DEVICE_ADDR)
        ' The offset checkbox is checked when the disable flag is 0.
        chkAddressOffset.Checked = Not (Int2Bln(GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET)))

        txtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
        ' Each actual address is the base plus the offset, with the offset parsed back from its
        ' hex text. For example, base &H40 plus offset "08" shows "48".
        lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0")
        lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0")

        Dim VR13VR14 As Integer = GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)

        ' Protocol ids 4 and 7 select VR13 and ids 9 and 10 select VR14, each with its own
        ' vidStep. Any other id leaves both radios cleared and vidStep unchanged.
        Select Case VR13VR14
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

        Dim vsl As Single = DecodeLinear11Value(&H29)

        For idx = 0 To cboVoutScaleLoop.Items.Count - 1
            ' This needs exact Single equality, so a decoded value that differs from an item by
            ' any rounding leaves the ComboBox unselected.
            If CSng(cboVoutScaleLoop.Items(idx)) = vsl Then
                cboVoutScaleLoop.SelectedIndex = idx
                Exit For
            End If
        Next

        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            For idx = 0 To cboVboot.Items.Count - 1
                If cboVboot.Items(idx).ToString = pinVBTVboot(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboVboot.SelectedIndex = idx
                    Exit For
                End If
            Next
        Else
            Dim vbt As Single = DecodeLinear16Value(&H21)
            For idx = 0 To cboVboot.Items.Count - 1
                ' The decoded Vboot is rounded to two decimals before matching. For example,
                ' 1.0499 rounds to 1.05.
                If CSng(Math.Round(vbt, 2)) = CSng(cboVboot.Items(idx)) Then
                    cboVboot.SelectedIndex = idx
                    Exit For
                End If
            Next
        End If

        If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 0 Then
            cboROVP.Visible = True
            nudVoutOVFaultLimit.Visible = False
            lblROVP.Visible = True
            lblVoutOVFaultLimit.Visible = False
            ' The items are rebuilt on every call because the relative-OVP branch below may have
            ' replaced them with different values.
            cboROVP.Items.Clear()
            For idx = 0 To pinVBTOVP.Length - 1
                cboROVP.Items.Add(pinVBTOVP(idx))
            Next

            For idx = 0 To cboROVP.Items.Count - 1
                ' The pin table contains duplicates ("150" at indexes 1–3 and "200" at indexes
                ' 4–9), and the loop stops at the first match. So VBOOT pin 3 selects index 1,
                ' which holds the same text.
                If cboROVP.Items(idx) = pinVBTOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboROVP.SelectedIndex = idx
                    Exit For
                End If
            Next
        Else
            ' When relative OVP is enabled the combo lists the eight relative thresholds.
            ' Otherwise the absolute limit decoded from command 0x40 is shown, and the visible
            ' labels are swapped to match.
            If GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH_EN) Then
                cboROVP.Visible = True
                nudVoutOVFaultLimit.Visible = False
                lblROVP.Visible = True
                lblVoutOVFaultLimit.Visible = False

                cboROVP.Items.Clear()
                For idx = 0 To relativeOVP.Length - 1
                    cboROVP.Items.Add(relativeOVP(idx))
                Next
                cboROVP.SelectedIndex = GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH)
            Else
                cboROVP.Visible = False
                nudVoutOVFaultLimit.Visible = True
                nudVoutOVFaultLimit.Value = DecodeLinear16Value(&H40)

                lblROVP.Visible = False
                lblVoutOVFaultLimit.Visible = True
            End If
        End If

        If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 0 Then
            For idx = 0 To cboFOVP.Items.Count - 1
                ' This is also matched by text on the first equal item, so duplicate table values
                ' such as "1.0" at pin values 1 and 2 resolve to the same entry.
                If cboFOVP.Items(idx).ToString = pinVBTFOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboFOVP.SelectedIndex = idx
                    Exit For
                End If
            Next
        Else
            cboFOVP.SelectedIndex = GetBufferValue(MalibuR1.FIXED_OVP_THRESH)
        End If

        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            For idx = 0 To cboFsw.Items.Count - 1
                If cboFsw.Items(idx).ToString = pinTONFsw(GetBufferValue(MalibuR1.TON_PIN_VALUE)) Then
                    cboFsw.SelectedIndex = idx
                    Exit For
                End If
            Next
        Else

            ' The decoded frequency is converted to Integer before being compared with each item.
            Dim swFreq As Integer = DecodeLinear11Value(&H33)
            For idx = 0 To cboFsw.Items.Count - 1
                If swFreq = cboFsw.Items(idx) Then
                    cboFsw.SelectedIndex = idx
                    Exit For
                End If
            Next

        End If

        If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 0 Then
            ' In pin mode the mode comes from pinTONMode through the same TON pin value as the
            ' frequency. For example, pin 4 gives 0, so DEM is checked. The two radios are always
            ' set as complements.
            radFCCM.Checked = Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)))
            radDEM.Checked = Not (Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE))))
        Else
            radFCCM.Checked = Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
            radDEM.Checked = Not (Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE)))

        End If

    End Sub


End Class
