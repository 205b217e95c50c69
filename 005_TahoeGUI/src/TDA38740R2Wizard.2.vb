' Loads a 1024-entry configuration buffer into a TDA38740R2 wizard form and fills the
' basic-settings controls from it. The constructor copies the caller's buffer into DeviceInDesign.
' The Load handler then hides the tab headers, records the designer sizes and calls
' RestoreBasicSettings, which first clears the basic controls through CleanUpBasicSettings. For
' each setting, an override field read with GetBufferValue picks the source. When the field is
' zero, the value comes from a 16-entry pin table indexed by a pin value; otherwise it comes from
' a register field or a decoded register.
Partial Public Class TDA38740R2Wizard
    Inherits System.Windows.Forms.Form

    Private deviceName As String = ""
    Private loopName As String = ""
    Private DeviceInDesign As DeviceClass = New DeviceClass(DeviceClassConstants.PN_TDA38740R2)
    Private lstInvalidAddress As New List(Of Integer) From {0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, 120, 121, 122, 123, 124, 125, 126, 127}
    ''' <summary>
    ''' pinILIMAOCP and pinILIMZeroSetting are both indexed by ILIM_PIN_VALUE, so one pin value
    ''' picks both settings; for example, pin value 3 gives AOCP "10" and zero setting "0". Each
    ''' table has 16 entries, so a pin value outside 0 to 15 raises an index exception.
    ''' </summary>
    Private pinILIMAOCP As String() = {"15", "15", "20", "10", "15", "20", "25", "30", "40", "50", "25", "30", "40", "50", "10", "30"}
    Private pinILIMZeroSetting As String() = {"1", "1", "1", "0", "1", "1", "2", "2", "3", "4", "2", "2", "3", "4", "0", "2"}
    ''' <summary>
    ''' pinTONFsw and pinTONMode share the TON_PIN_VALUE index: pin value 0 gives "600" with mode 1
    ''' (FCCM), while pin value 4 gives "1200" with mode 0 (DEM).
    ''' </summary>
    Private pinTONFsw As String() = {"600", "1000", "1400", "2000", "1200", "1400", "1800", "2000", "400", "600", "800", "1000", "400", "1800", "1200", "800"}
    Private pinTONMode As Integer() = {1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1}
    ''' <summary>
    ''' The three pinVBT tables share the VBOOT_PIN_VALUE index; for example, pin value 4 gives
    ''' Vboot "0.90", ROVP "200" and FOVP "1.2".
    ''' </summary>
    Private pinVBTVboot As String() = {"0.70", "0.75", "0.80", "0.85", "0.90", "0.95", "1.00", "1.05", "1.10", "1.20", "1.25", "1.35", "1.50", "1.65", "1.80", "2.50"}
    Private pinVBTOVP As String() = {"250", "150", "150", "150", "200", "200", "200", "200", "200", "200", "250", "250", "300", "300", "350", "300"}
    Private pinVBTFOVP As String() = {"0.8", "1.0", "1.0", "1.2", "1.2", "1.2", "1.35", "1.35", "1.35", "1.5", "1.5", "1.8", "1.8", "2.2", "2.2", "2.85"}
    ''' <summary>
    ''' Eight entries, selected directly by RELATIVE_OVP_THRESH as a combo index, so that field must
    ''' stay within 0 to 7.
    ''' </summary>
    Private relativeOVP As String() = {"50", "100", "150", "200", "250", "300", "350", "400"}
    Private tabError As Boolean = False
    Private formError As Boolean = False
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' These four original sizes are only defaults; the Load handler overwrites them with the sizes
    ''' the designer actually produced.
    ''' </summary>
    Private originalFormSize As Size = New Size(773, 455)
    Private originalSplitterSize As Size = New Size(513, 416)
    Private originalSplitDistance As Integer = 369
    Private originalTabSize As Size = New Size(513, 369)
    Private summaryFormSize As Size = New Size(1049, 579)
    Private summarySplitterSize As Size = New Size(792, 540)
    Private summarySplitDistance As Integer = 493
    Private summaryTabSize As Size = New Size(787, 488)
    Private slewRateFast As Integer() = {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
    Private slewRateSlowRatio As Single() = {0.5, 0.25, 0.125, 0.0625}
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
    ''' Each row has five columns: "0" marks a heading row and "1" a setting row, followed by the
    ''' label and the source kind ("pmb", "vboot" or a named key). The response rows carry "1" in
    ''' the fourth column and the other pmb rows "2". The last column holds a register code in hex
    ''' text.
    ''' </summary>
    Private SummaryItem As String(,) = {{"0", "General Settings", "", "", ""}, _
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
                                        {"1", "Vout Transition Rate", "pmb", "2", "27"}}
    ''' <summary>
    ''' Length counts every element of the two-dimensional array: 40 rows times 5 columns is 200,
    ''' and dividing by 5 gives the row count, 40.
    ''' </summary>
    Private summaryItemLength As Integer = CInt(SummaryItem.Length / 5)
    ''' <summary>
    ''' Declared here with New rather than in the designer, so its handlers bind through WithEvents
    ''' on this field.
    ''' </summary>
    Friend WithEvents btnSaveConfig As New System.Windows.Forms.Button

    Private Sub BuildRegisterDictionary()

    End Sub

    ''' <summary>
    ''' InitialConfiguration must hold at least 1024 entries, because the loop reads indexes 0
    ''' through 1023 without a length check.
    ''' </summary>
    Public Sub New(ByVal InitialConfiguration As String())
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        For i As Integer = 0 To 1023
            DeviceInDesign.Buffer(i) = InitialConfiguration(i)
        Next
    End Sub
    ''' <summary>
    ''' The designer sizes are captured before anything is resized, so later layout changes can
    ''' return to them.
    ''' </summary>
    Private Sub TDA38640Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        formLoaded = True

        originalFormSize = Me.Size
        originalSplitterSize = sptDesignWizard.Size
        originalSplitDistance = sptDesignWizard.SplitterDistance
        originalTabSize = tabDesignWizard.Size
        Me.MaximizeBox = False
        Me.MinimizeBox = False

        Me.Text = DeviceInDesign.PartNumber & " Wizard"
        ' Flat buttons with a fixed item size of 0 by 1 and empty page texts make the tab strip
        ' effectively invisible, so pages can only be changed from code.
        tabDesignWizard.Appearance = TabAppearance.FlatButtons
        tabDesignWizard.ItemSize = New Size(0, 1)
        tabDesignWizard.SizeMode = TabSizeMode.Fixed

        For Each tabPageItem As TabPage In tabDesignWizard.TabPages
            tabPageItem.Text = ""
        Next

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ' RestoreBasicSettings runs before the error-provider timer starts, so the timer first
        ' sees controls that are already filled.
        RestoreBasicSettings()
        tmrErrorProvider.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears every basic control to an unselected or zero state so that RestoreBasicSettings
    ''' starts from a blank form. The override checks here only ever set Enabled to False; nothing
    ''' in this method turns a control back on.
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

        If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 0 Then cboROVP.Enabled = False
        If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 0 Then cboFOVP.Enabled = False
        ' The FCCM panel follows the same test as the other override checks: it is disabled when
        ' the override is zero.
        If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 0 Then pnlFCCM.Enabled = False
        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then cboFsw.Enabled = False
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then cboVboot.Enabled = False
        If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 0 Then cboZeroSettings.Enabled = False
        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then cboAOCP.Enabled = False
    End Sub
    ''' <summary>
    ''' The extended-tab counterpart of CleanUpBasicSettings: it resets the extended controls and
    ''' disables the Fsw, Vboot and AOCP combos when their overrides are zero.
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

        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then cboExtFsw.Enabled = False
        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then cboExtVboot.Enabled = False
        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then cboExtAOCP.Enabled = False
    End Sub
    ''' <summary>
    ''' Clearing must come first, because every lookup below exits without selecting anything when
    ''' no item matches, and a stale selection would otherwise survive.
    ''' </summary>
    Private Sub RestoreBasicSettings()
        Dim tempFsw As Integer
        Dim tempVboot As Single

        CleanUpBasicSettings()
        DeviceInDesign.DeviceMode = "PMBus"
        nudDOCP.DecimalPlaces = 2
        ' 0.0625 is 1/16, so with two decimal places the numeric DOCP box steps in sixteenths.
        nudDOCP.Increment = 0.0625

        ' The argument 32 is decimal, which is register &H20; the decoded value is passed through
        ' Int2Bin with a width of 5 and Sbin2Sng before it lands in voutMode.
        voutMode = Sbin2Sng(Int2Bin(DecodeLinear11Value(32), 5))

        If DeviceInDesign.DeviceText <> "" Then
            txtDeviceName.Text = DeviceInDesign.DeviceText
        Else
            txtDeviceName.Text = DeviceInDesign.PartNumber
        End If

        txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText

        nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin

        ' With no override, the DOCP combo is indexed directly by the ILIM pin value. Otherwise
        ' the numeric box shows register &H46, which SummaryItem labels Iout OC fault Limit.
        If GetBufferValue(MalibuR1.ILIM_DOCP_OVERRIDE_PIN) = 0 Then
            'display in cboDOCP
            cboDOCP.SelectedIndex = GetBufferValue(MalibuR1.ILIM_PIN_VALUE)
            cboDOCP.Visible = True
            nudDOCP.Visible = False

        Else
            'display in nudDOCP
            nudDOCP.Value = DecodeLinear11Value(&H46)
            nudDOCP.Visible = True
            cboDOCP.Visible = False
        End If

        If GetBufferValue(MalibuR1.ILIM_AOCP_OVERRIDE_PIN) = 0 Then
            For index As Integer = 0 To cboAOCP.Items.Count - 1
                If cboAOCP.Items(index).ToString = pinILIMAOCP(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboAOCP.SelectedIndex = index
                    Exit For
                End If
            Next
        Else
            Dim AOCPThreshSel As Integer
            AOCPThreshSel = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)

            ' Threshold codes above 5 all map to the last combo entry: a code of 7 selects index
            ' 6, while a code of 3 selects index 3.
            If AOCPThreshSel > 5 Then
                cboAOCP.SelectedIndex = 6
            Else
                cboAOCP.SelectedIndex = AOCPThreshSel
            End If
        End If

        If GetBufferValue(MalibuR1.LCF_ZERO_OVERRIDE_PIN) = 0 Then
            For index As Integer = 0 To cboZeroSettings.Items.Count - 1
                If cboZeroSettings.Items(index).ToString = pinILIMZeroSetting(GetBufferValue(MalibuR1.ILIM_PIN_VALUE)) Then
                    cboZeroSettings.SelectedIndex = index
                    Exit For
                End If
            Next
        Else
            cboZeroSettings.SelectedIndex = GetBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0)
        End If

        nudI2cAddress.Value = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)
        nudPMBusAddress.Value = GetBufferValue(MalibuR1.PMB_DEVICE_ADDR)
        chkAddressOffset.Checked = Not Int2Bln(GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET))

        ' The offset is kept as two-digit hex text and parsed back with "&H" to form the actual
        ' addresses. For example, a base of &H10 plus offset "08" shows "18". The offset is added
        ' whatever the state of chkAddressOffset.
        txtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
        lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0")
        lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0")

        ' Protocol IDs 4 and 7 select VR13 and IDs 9 and 10 select VR14, each with its own
        ' vidStep. Any other ID leaves both radios unchecked and keeps the previous vidStep.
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

        Dim voutScaleLoop As Single
        voutScaleLoop = DecodeLinear11Value(&H29)

        ' The match uses exact Single equality against the item text, so a decoded scale-loop
        ' value not exactly in the list leaves the combo unselected.
        For i As Integer = 0 To cboVoutScaleLoop.Items.Count - 1
            If CSng(cboVoutScaleLoop.Items(i)) = voutScaleLoop Then
                cboVoutScaleLoop.SelectedIndex = i
                Exit For
            End If
        Next

        If GetBufferValue(MalibuR1.VBOOT_OVERRIDE_PIN) = 0 Then
            For index As Integer = 0 To cboVboot.Items.Count - 1
                If cboVboot.Items(index).ToString = pinVBTVboot(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboVboot.SelectedIndex = index
                    Exit For
                End If
            Next
        Else
            tempVboot = DecodeLinear16Value(&H21)
            For index As Integer = 0 To cboVboot.Items.Count - 1
                ' The decoded value is rounded to the two decimals of the list text, so a
                ' VOUT_COMMAND value not in the list leaves cboVboot unselected.
                If CSng(Math.Round(tempVboot, 2)) = CSng(cboVboot.Items(index)) Then
                    cboVboot.SelectedIndex = index
                    Exit For
                End If
            Next
        End If

        '********** Determine how ROVP is configured 
        If GetBufferValue(MalibuR1.ROVP_OVERRIDE_PIN) = 0 Then
            cboROVP.Visible = True
            nudVoutOVFaultLimit.Visible = False
            lblROVP.Visible = True
            lblVoutOVFaultLimit.Visible = False

            ' The items are rebuilt from pinVBTOVP, which contains repeated texts, and the search
            ' keeps the first match. So VBOOT pin value 7 ("200") selects index 4, not index 7.
            cboROVP.Items.Clear()
            For i As Integer = 0 To pinVBTOVP.Length - 1
                cboROVP.Items.Add(pinVBTOVP(i))
            Next

            For i As Integer = 0 To cboROVP.Items.Count - 1
                If cboROVP.Items(i) = pinVBTOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboROVP.SelectedIndex = i
                    Exit For
                End If
            Next
        Else
            ' Any nonzero RELATIVE_OVP_THRESH_EN chooses the relative list. With a zero value, the
            ' absolute limit from register &H40 is shown in the numeric box instead.
            If GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH_EN) Then
                cboROVP.Visible = True
                nudVoutOVFaultLimit.Visible = False
                lblROVP.Visible = True
                lblVoutOVFaultLimit.Visible = False

                cboROVP.Items.Clear()
                For i As Integer = 0 To relativeOVP.Length - 1
                    cboROVP.Items.Add(relativeOVP(i))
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

        '********** Determine how FOVP is configured 
        If GetBufferValue(MalibuR1.FOVP_OVERRIDE_PIN) = 0 Then
            For index As Integer = 0 To cboFOVP.Items.Count - 1
                If cboFOVP.Items(index).ToString = pinVBTFOVP(GetBufferValue(MalibuR1.VBOOT_PIN_VALUE)) Then
                    cboFOVP.SelectedIndex = index
                    Exit For
                End If
            Next
        Else
            ' Outside pin mode, FIXED_OVP_THRESH is used directly as the index into the designer's
            ' FOVP items.
            cboFOVP.SelectedIndex = GetBufferValue(MalibuR1.FIXED_OVP_THRESH)
        End If

        '********** Determine how Fsw is configured
        If GetBufferValue(MalibuR1.TON_OVERRIDE_PIN) = 0 Then
            For index As Integer = 0 To cboFsw.Items.Count - 1
                If cboFsw.Items(index).ToString = pinTONFsw(GetBufferValue(MalibuR1.TON_PIN_VALUE)) Then
                    cboFsw.SelectedIndex = index
                    Exit For
                End If
            Next
        Else
            ' Assigning the decoded value to an Integer rounds it to a whole number before it is
            ' compared with the numeric combo items.
            tempFsw = DecodeLinear11Value(&H33)
            For index As Integer = 0 To cboFsw.Items.Count - 1
                If tempFsw = cboFsw.Items(index) Then
                    cboFsw.SelectedIndex = index
                    Exit For
                End If
            Next
        End If

        'Check to see how FCCM/DEM mode is configured
        If GetBufferValue(MalibuR1.FCCM_OVERRIDE_PIN) = 0 Then
            ' Both radios are set from the same source, so exactly one ends up checked; for
            ' example, TON pin value 12 maps to mode 1 and checks FCCM.
            radFCCM.Checked = Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)))
            radDEM.Checked = Not Int2Bln(pinTONMode(GetBufferValue(MalibuR1.TON_PIN_VALUE)))
        Else
            radFCCM.Checked = Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
            radDEM.Checked = Not Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
        End If
    End Sub
End Class
