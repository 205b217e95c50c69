' Builds a wizard form that loads a copied device configuration and fills its basic-settings
' controls from it. The constructor copies 1024 configuration entries into DeviceInDesign and
' takes the PMBus address from the device selected on Board. The Load handler hides the tab
' headers, pads the error icons, calls RestoreBasicSettings and then starts the error-provider
' timer. RestoreBasicSettings first blanks every basic control through CleanUpSettings. It decides
' SVID or PMBus mode before reading Icc and Vboot, because both reads branch on that mode. It also
' sets vidStep from the SVID protocol before Vboot is scaled with it.
Imports System.ComponentModel
Imports System.Threading
Imports TahoeGUI.ComDevice
Imports TahoeGUI.MalibuR1RegisterModule
Partial Public Class TDA38640R2Wizard
    Inherits System.Windows.Forms.Form

    Private deviceName As String = ""
    Private loopName As String = ""

    ''' <summary>
    ''' Working copy of the part; the constructor fills its Buffer, and the restore reads its mode,
    ''' text, loop and address-offset fields.
    ''' </summary>
    Private DeviceInDesign As DeviceClass = New DeviceClass(DeviceClassConstants.PN_TDA38640R2)

    'check device's I2c dress, we can not add any module into modules in this list
    Private lstInvalidAddress As List(Of Integer) = New List(Of Integer)(New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, 120, 121, 122, 123, 124, 125, 126, 127})
    Private tabError As Boolean = False
    Private formError As Boolean = False
    ''' <summary>
    ''' Set as the first step of the Load handler.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Form, splitter, split-distance and tab sizes for the normal pages; the summary set below
    ''' holds the same four values for a larger layout.
    ''' </summary>
    Private originalFormSize As New Size(Width:=773, Height:=455)
    Private originalSplitterSize As New Size(Width:=513, Height:=416)
    Private originalSplitDistance As Integer = 369
    Private originalTabSize As New Size(Width:=513, Height:=369)

    Private summaryFormSize As New Size(Width:=1049, Height:=579)
    Private summarySplitterSize As New Size(Width:=792, Height:=540)
    Private summarySplitDistance As Integer = 493
    Private summaryTabSize As New Size(Width:=787, Height:=488)

    ''' <summary>
    ''' Holds 16 entries with indices 0 to 15. Steps are 5 apart except between index 12 (70) and
    ''' index 13 (80).
    ''' </summary>
    Private slewRateFast As Integer() = New Integer(15) {10, 15, 20, 25, _
                                                         30, 35, 40, 45, _
                                                         50, 55, 60, 65, _
                                                         70, 80, 85, 90}

    ''' <summary>
    ''' Four ratios, each half of the one before, from 0.5 down to 0.0625.
    ''' </summary>
    Private slewRateSlowRatio As Single() = New Single(3) {0.5F, 0.25F, 0.125F, 0.0625F}
    Private strIgnore As String = "00"
    ''' <summary>
    ''' Each of these four strings holds only 0 and 1 characters; this one is five characters long,
    ''' and the other three are two.
    ''' </summary>
    Private strShutdown As String = "10000"
    Private strRetry As String = "10"
    Private strRestart As String = "11"
    Private currentCatagory As String = ""
    Private previousCatagory As String = ""
    ''' <summary>
    ''' Bounds 52 and 1 give 53 rows of 2 columns.
    ''' </summary>
    Private lvwDecodeItem As String(,) = New String(52, 1) {}
    ' SVID devices and other power devices use different buffer levels
    Private registerBuffer As Integer = 0
    Private localBuffer As Integer = 1

    ''' <summary>
    ''' Each row has five columns. A first column of "0" marks a heading row, whose other columns
    ''' are empty. A "1" marks an item row, with its label and a key ("pmb" or a named key). Only
    ''' some rows fill the last two columns, which hold "1" or "2" and a hex code.
    ''' </summary>
    Private SummaryItem As String(,) = { _
        {"0", "General Settings", "", "", ""}, _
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
    ''' Length counts every element, so the 49 rows of 5 columns give 245 / 5 = 49 rows.
    ''' </summary>
    Private summaryItemLength As Integer = CInt(SummaryItem.Length / 5)

    ''' <summary>
    ''' Created in code rather than by the designer; WithEvents lets handlers bind to it with a
    ''' Handles clause.
    ''' </summary>
    Private WithEvents btnSaveConfig As New System.Windows.Forms.Button

    Private Sub BuildRegisterDictionary()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before anything touches them.
    ''' </summary>
    Public Sub New(ByVal InitialConfiguration As String())

        ' This call is required by the designer.
        InitializeComponent()

        ' Copy configuration array into the Device
        For i As Integer = 0 To 1023
            ' InitialConfiguration must hold at least 1024 entries; a shorter array throws
            ' IndexOutOfRangeException here.
            DeviceInDesign.Buffer(i) = InitialConfiguration(i)
        Next i
        ' The wizard sets no PMBus address: the device keeps the board's.
        DeviceInDesign.LoopNumber(0).PMBusAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress
    End Sub

    Private Sub TDA38640Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        formLoaded = True

        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = DeviceInDesign.PartNumber & " Wizard"

        'Hide tabbar
        Me.tabDesignWizard.Appearance = TabAppearance.FlatButtons
        ' Flat buttons with a fixed 0 by 1 item size collapse the tab strip, so pages can only be
        ' switched from code.
        Me.tabDesignWizard.ItemSize = New Size(0, 1)
        Me.tabDesignWizard.SizeMode = TabSizeMode.Fixed

        For Each t As TabPage In Me.tabDesignWizard.TabPages
            ' Blank captions keep any leftover strip from showing text.
            t.Text = ""
        Next

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        RestoreBasicSettings()

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ' Started last, so the timer first runs only after the restore has filled the controls.
        tmrErrorProvider.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets every basic control to blank: -1 selects no combo item and 0 clears each number box.
    ''' Setting 0 on a NumericUpDown whose Minimum is above 0 throws, and inside
    ''' RestoreBasicSettings that lands in its Catch.
    ''' </summary>
    Private Sub CleanUpSettings()



        txtDeviceName.Text = ""
        txtRailName.Text = ""
        nudVin.Value = CType(0, Decimal)
        cboAOCP.SelectedIndex = -1
        cboZeroSettings.SelectedIndex = -1
        nudI2cAddress.Value = CType(0, Decimal)
        chkAddressOffset.Checked = False
        txtAddrOffset.Text = "00"
        lblActualI2CAddr.Text = ""
        nudSvidAddress.Value = CType(0, Decimal)
        cboAllCallAddr.SelectedIndex = -1

        radVR13.Checked = False
        radVR14.Checked = False

        nudVboot.Value = CType(0, Decimal)
        cboROVP.SelectedIndex = -1
        cboFOVP.SelectedIndex = -1
        cboFsw.SelectedIndex = -1
        radFCCM.Checked = False
        radDEM.Checked = False
    End Sub

    ''' <summary>
    ''' Resets the extended-page controls the same way. The only exception is nudExtTempMax, which
    ''' is set to 64 instead of 0.
    ''' </summary>
    Private Sub CleanUpExtendedSettings()
        nudExtTonRise.Value = CType(0, Decimal)
        cboExtFsw.SelectedIndex = -1
        cboExtStartupCondition.SelectedIndex = -1
        cboExtENPinBehavior.SelectedIndex = -1

        cboExtOperation.SelectedIndex = -1
        nudExtVboot.Value = CType(0, Decimal)
        nudExtVoutMax.Value = CType(0, Decimal)
        nudExtMarginHigh.Value = CType(0, Decimal)
        nudExtMarginLow.Value = CType(0, Decimal)
        nudExtTransitionRate.Value = CType(0, Decimal)
        cboExtOVFaultResponse.SelectedIndex = -1
        cboExtUVFaultResponse.SelectedIndex = -1
        nudExtOTWarnLimit.Value = CType(0, Decimal)
        nudExtOTFaultLimit.Value = CType(0, Decimal)
        cboExtAOCP.SelectedIndex = -1
        cboExtDOCP.SelectedIndex = -1
        nudExtDOCP.Value = CType(0, Decimal)
        cboExtOCFaultResponse.SelectedIndex = -1
        nudExtSvidAddress.Value = CType(0, Decimal)
        cboExtAllCallAddr.SelectedIndex = -1
        nudExtIccMax.Value = CType(0, Decimal)
        nudExtPinMax.Value = CType(0, Decimal)
        nudExtTempMax.Value = CType(64, Decimal)
        nudExtAlertDelay.Value = CType(0, Decimal)
        cboExtSlewRateFast.SelectedIndex = -1
        cboExtSlewRateSlow.SelectedIndex = -1

        radExtVR13.Checked = False
        radExtVR14.Checked = False
        radExt5mV.Checked = False
        radExt10mV.Checked = False


    End Sub

    Private Sub RestoreBasicSettings()
        ' Any exception stops the restore at that point and shows its message. Every control after the
        ' failing step keeps its cleared value.
        Try
            CleanUpSettings()


            ' Mode comes first because the Icc and Vboot reads below branch on DeviceMode. SVID
            ' shows whole numbers in steps of 1, and PMBus shows two decimals in steps of 0.0625.
            If GetBufferValue(MalibuR1.SVID_MODE) = 1 Then
                DeviceInDesign.DeviceMode = "SVID"
                nudIccMax.DecimalPlaces = 0
                nudIccMax.Increment = 1
            Else
                DeviceInDesign.DeviceMode = "PMBus"
                nudIccMax.DecimalPlaces = 2
                nudIccMax.Increment = CType(0.0625, Decimal)
            End If

            ' The decoded value is truncated to Integer, written as a 5-character binary string
            ' and turned back into a number with Sbin2Sng. It is stored in the shared voutMode
            ' before the Vboot decode further down.
            voutMode = Sbin2Sng(Int2Bin(CInt(DecodeLinear11Value(32)), 5))

            ' Falls back to the part number when no device text is stored.
            If DeviceInDesign.DeviceText <> "" Then
                txtDeviceName.Text = DeviceInDesign.DeviceText
            Else
                txtDeviceName.Text = DeviceInDesign.PartNumber
            End If

            txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText
            nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin



            ' icc is a Decimal, so the PMBus value keeps its fractional part when it is
            ' shown.
            Dim icc As Decimal
            ' DeviceMode was set to one of these two values just above, so icc is always assigned.
            If DeviceInDesign.DeviceMode = "SVID" Then
                icc = GetBufferValue(MalibuR1.SVID_ICC_MAX)
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                icc = CDec(DecodeLinear11Value(70))
            End If
            nudIccMax.Value = icc
            Dim data As Integer
            data = GetBufferValue(MalibuR1.AOCP_THRESH_SEL)

            ' Values above 5 all map to the last item, so 9 selects index 6.
            If data > 5 Then
                cboAOCP.SelectedIndex = 6
            Else
                cboAOCP.SelectedIndex = data
            End If

            ' The raw value is used as the index; a value past the item count throws and ends the
            ' restore in the Catch.
            cboZeroSettings.SelectedIndex = GetBufferValue(MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0)
            nudI2cAddress.Value = GetBufferValue(MalibuR1.I2C_DEVICE_ADDR)

            'use sth like bit switch pattern to find out the following
            chkAddressOffset.Checked = Not Int2Bln(GetBufferValue(MalibuR1.I2C_DISABLE_ADDR_OFFSET))

            'hex(numeric.value) and the result garantee in a string type
            'but hex(numeric.value) use to get the right result, for confused, use hex to format convert
            'don't do anything again, just put a convert
            txtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, CChar("0"))

            ' Adds the hex offset text set just above to the base address. For example, base 64
            ' (0x40) and offset "08" give 72, shown as "48".
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, CChar("0"))

            nudSvidAddress.Value = GetBufferValue(MalibuR1.SVID_LOCAL_ADDRESS)

            cboAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1.SVID_ALLCALL_ACT)
            Dim svidProtocol As Integer = GetBufferValue(MalibuR1.SVID_PROTOCOL_ID)
            ' 4 gives VR13 with a step of 0.01 and 7 gives VR13 with 0.005. 9 gives VR14 with
            ' 0.005, and 10 or any other value gives VR14 with 0.01. vidStep must be set here,
            ' before Vboot is scaled with it.
            Select Case (svidProtocol)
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
                Case Else
                    radVR14.Checked = True
                    vidStep = 0.01
            End Select

            Dim rawVoltage As Integer
            Dim boot As Single

            If DeviceInDesign.DeviceMode = "SVID" Then
                rawVoltage = GetBufferValue(MalibuR1.SVID_VBOOT)
                ' 254 and 0 both leave boot at 0. Any other raw value is offset by 49 and scaled,
                ' so raw 101 with a step of 0.005 gives 150 × 0.005 = 0.75.
                If rawVoltage = 254 Then
                    boot = 0
                ElseIf (rawVoltage <> 0) Then
                    boot = (rawVoltage + 49) * vidStep
                End If
                nudVboot.Value = boot
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then

                ' In PMBus mode Vboot is decoded directly rather than scaled by vidStep.
                nudVboot.Value = DecodeLinear16Value(33)
            End If

            cboROVP.SelectedIndex = GetBufferValue(MalibuR1.RELATIVE_OVP_THRESH)
            cboFOVP.SelectedIndex = GetBufferValue(MalibuR1.FIXED_OVP_THRESH)

            ' The decoded frequency is truncated to Integer and matched against the items in
            ' order; the first equal item is selected. With no match the combo keeps the -1 set by
            ' CleanUpSettings.
            Dim rawFrequency As Integer = CInt(DecodeLinear11Value(51))
            For i As Integer = 0 To cboFsw.Items.Count - 1
                If rawFrequency = cboFsw.Items(i) Then
                    cboFsw.SelectedIndex = i
                    Exit For
                End If
            Next


            ' Both radio buttons read the same flag, so exactly one of them ends up checked.
            radFCCM.Checked = Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
            radDEM.Checked = Not Int2Bln(GetBufferValue(MalibuR1.FCCM_MODE))
        Catch ex As Exception
            ' The message carries the form title, which already holds the part number set in Load.
            MessageBox.Show("Some settings could not be loaded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
