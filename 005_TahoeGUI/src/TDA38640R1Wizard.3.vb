' Holds the state and start-up logic for a wizard form that edits one device's configuration as a
' copy of its register buffer. The constructor copies the caller's buffer into DeviceInDesign
' before the form loads. The Load handler hides the tab strip, resets the basic-page controls and
' fills them from that copy through RestoreBasicSettings. The decoded values, such as the SVID or
' PMBus mode, voutMode and vidStep, are kept in shared state outside the methods here for later
' steps to read. Fixed tables here hold summary rows, slew-rate steps and layout sizes for the
' form.
Imports System.Windows.Forms

Partial Public Class TDA38640R1Wizard
    Inherits System.Windows.Forms.Form

#Region "*** Properties ***"

    Private deviceName As String = ""
    Private loopName As String = ""
    ''' <summary>
    ''' Working copy of the device being designed; every restore step reads its buffer, so it must
    ''' be filled by the constructor before Load runs.
    ''' </summary>
    Private DeviceInDesign As New DeviceClass(DeviceClassConstants.PN_TDA38640R1)
    Private lstInvalidAddress As New System.Collections.Generic.List(Of Integer) From {&H0, &H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8, &HC, &H28, &H37, &H61, &H78, &H79, &H7A, &H7B, &H7C, &H7D, &H7E, &H7F}


    Private tabError As Boolean = False
    Private formError As Boolean = False
    Private formLoaded As Boolean = False

    ''' <summary>
    ''' Two sets of form, splitter and tab sizes are stored, one under original and one under
    ''' summary names, so the layout can be switched between the two fixed arrangements.
    ''' </summary>
    Private originalFormSize As New Size(773, 455)
    Private originalSplitterSize As New Size(513, 416)
    Private originalSplitDistance As Integer = 369
    Private originalTabSize As New Size(513, 369)
    Private summaryFormSize As New Size(1049, 579)
    Private summarySplitterSize As New Size(792, 540)
    Private summarySplitDistance As Integer = 493
    Private summaryTabSize As New Size(787, 488)

    ''' <summary>
    ''' Sixteen fast slew-rate codes in ascending order; the index of an entry is its position in
    ''' this list.
    ''' </summary>
    Private slewRateFast() As Integer = {&HA, &HF, &H14, &H19, &H1E, &H23, &H28, &H2D, &H32, &H37, &H3C, &H41, &H46, &H50, &H55, &H5A}
    ''' <summary>
    ''' Each ratio is half of the one before it, from 0.5 down to 0.0625.
    ''' </summary>
    Private slewRateSlowRatio() As Single = {0.5, 0.25, 0.125, 0.0625}


    Private strIgnore As String = "00"
    Private strShutdown As String = "10000"
    Private strRetry As String = "10"
    Private strRestart As String = "11"

    Private currentCatagory As String = ""
    Private previousCatagory As String = ""
    ''' <summary>
    ''' VB array bounds are upper limits, so this holds 53 rows of two strings each.
    ''' </summary>
    Private lvwDecodeItem(52, 1) As String

    Private registerBuffer As Integer = 0
    Private localBuffer As Integer = 1


    ' array structure " Item name , catagoryName , Wizard tabName , format , number of byte ,  address  
    Private SummaryItem(,) As String = { _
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
    ''' Length counts every cell of the 2-D array, so dividing by the five columns gives the row
    ''' count: 245 / 5 = 49 rows.
    ''' </summary>
    Private summaryItemLength As Integer = SummaryItem.Length / 5

    Private WithEvents btnSaveConfig As New System.Windows.Forms.Button

#End Region

#Region "*** Form Functions ***"

    Private Sub BuildRegisterDictionary()

    End Sub


    Public Sub New(ByVal InitialConfiguration() As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Dim a As Integer
        ' Copies exactly 1024 entries, indexes 0 through &H3FF, so InitialConfiguration must have
        ' at least that many elements or the loop throws before the form exists.
        For a = 0 To &H3FF
            DeviceInDesign.Buffer(a) = InitialConfiguration(a)
        Next
        ' The wizard sets no PMBus address: the device keeps the board's.
        DeviceInDesign.LoopNumber(0).PMBusAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress

    End Sub

    ''' <summary>
    ''' Runs once when the form first shows; it sets formLoaded before anything else so later
    ''' handlers can tell that loading has begun.
    ''' </summary>
    Private Sub TDA38640Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        formLoaded = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False

 
        Me.Text = DeviceInDesign.PartNumber & " Wizard"


        ' Flat buttons with a fixed 0 x 1 item size and blank captions make the tab headers
        ' invisible, so pages can only be changed from code and not by clicking.
        Me.tabDesignWizard.Appearance = TabAppearance.FlatButtons
        Me.tabDesignWizard.ItemSize = New Size(0, 1)
        Me.tabDesignWizard.SizeMode = TabSizeMode.Fixed

        For Each tab As TabPage In Me.tabDesignWizard.TabPages
            tab.Text = ""
        Next


        ' Code to keep the label visible so the layout is consistent
        SetIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)


        ' The padding setup is called both before and after the restore, so it runs once the
        ' restore has changed the controls.
        RestoreBasicSettings()

        SetIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)

        ' The error-provider timer starts only after the restore, so its first tick sees filled-in
        ' controls rather than the blank ones.
        tmrErrorProvider.Enabled = True

    End Sub

    ''' <summary>
    ''' Blanks every basic-page control before a restore; a SelectedIndex of -1 clears a combo box,
    ''' and a NumericUpDown throws if 0 lies outside its Minimum to Maximum range.
    ''' </summary>
    Private Sub CleanUpSettings()

        txtDeviceName.Text = ""
        txtRailName.Text = ""
        nudVin.Value = 0
        cboAOCP.SelectedIndex = -1
        cboZeroSettings.SelectedIndex = -1

        nudI2cAddress.Value = 0
        chkAddressOffset.Checked = False

        txtAddrOffset.Text = "00"
        lblActualI2CAddr.Text = ""

        nudSvidAddress.Value = 0
        cboAllCallAddr.SelectedIndex = -1

        radVR13.Checked = False
        radVR14.Checked = False

        nudVboot.Value = 0
        cboROVP.SelectedIndex = -1
        cboFOVP.SelectedIndex = -1
        cboFsw.SelectedIndex = -1
        radFCCM.Checked = False
        radDEM.Checked = False

    End Sub


    ''' <summary>
    ''' Resets the extended-page controls in the same way as the basic page.
    ''' </summary>
    Private Sub CleanUpExtendedSettings()

        nudExtTonRise.Value = 0
        cboExtFsw.SelectedIndex = -1
        cboExtStartupCondition.SelectedIndex = -1
        cboExtENPinBehavior.SelectedIndex = -1
        cboExtOperation.SelectedIndex = -1
        nudExtVboot.Value = 0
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
        nudExtTempMax.Value = 64
        nudExtAlertDelay.Value = 0

        cboExtSlewRateFast.SelectedIndex = -1
        cboExtSlewRateSlow.SelectedIndex = -1

        radExtVR13.Checked = False
        radExtVR14.Checked = False
        radExt5mV.Checked = False
        radExt10mV.Checked = False

    End Sub

    Private Sub RestoreBasicSettings()

        ' Any exception ends the restore at that step and shows a message; controls not yet reached
        ' keep the blank values from CleanUpSettings.
        Try
            Dim accumulator As Integer
            Dim mode As Integer
            Dim vbootVoltage As Single
            Dim i As Integer

            ' Clearing first means any value the decode below cannot match, such as an unlisted
            ' switching frequency, shows as blank rather than a stale value.
            CleanUpSettings()

            ' Get the information from the device and update the wizard

            ' Check if the device is SVID or not
            If GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_MODE) = 1 Then
                DeviceInDesign.DeviceMode = "SVID"
                ' In SVID mode Icc max is shown as a whole number; in PMBus mode it is decoded
                ' from command &H46 and shown to two decimals in steps of 0.0625.
                nudIccMax.DecimalPlaces = 0
                nudIccMax.Increment = 1
            Else
                DeviceInDesign.DeviceMode = "PMBus"
                nudIccMax.DecimalPlaces = 2
                nudIccMax.Increment = 0.0625
            End If

            ' The value is written to the shared voutMode field rather than a local variable, so
            ' it stays available after this method returns.
            voutMode = Sbin2Sng(Int2Bin(DecodeLinear11Value(&H20), 5))

            ' Update the data to the form
            '---------------------------

            ' Update the loop information
            If Not DeviceInDesign.DeviceText = "" Then
                txtDeviceName.Text = DeviceInDesign.DeviceText
            Else
                txtDeviceName.Text = DeviceInDesign.PartNumber
            End If
            txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText
            nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin

            If DeviceInDesign.DeviceMode = "SVID" Then
                nudIccMax.Value = GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_ICC_MAX)
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                nudIccMax.Value = DecodeLinear11Value(&H46)
            End If

            mode = GetBufferValue(MalibuR1RegisterModule.MalibuR1.AOCP_THRESH_SEL)
            ' Every threshold code above 5 shares the last list entry, so code 7 selects index 6
            ' and code 3 selects index 3.
            If mode > 5 Then
                cboAOCP.SelectedIndex = 6
            Else
                cboAOCP.SelectedIndex = mode
            End If


            cboZeroSettings.SelectedIndex = GetBufferValue(MalibuR1RegisterModule.MalibuR1.LOOP_COMPENSATION_FILTER_ZERO_0)

            nudI2cAddress.Value = GetBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DEVICE_ADDR)
            chkAddressOffset.Checked = Not Int2Bln(GetBufferValue(MalibuR1RegisterModule.MalibuR1.I2C_DISABLE_ADDR_OFFSET))
            txtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0"c)
            ' The shown address is the base address plus the offset parsed back from its two-digit
            ' hex text, for example base &H40 with offset "08" gives "48". The offset is added
            ' whether or not the offset check box is ticked.
            lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + CInt("&H" & txtAddrOffset.Text)).PadLeft(2, "0"c)
            nudSvidAddress.Value = GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_LOCAL_ADDRESS)
            cboAllCallAddr.SelectedIndex = GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_ALLCALL_ACT)

            mode = GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_PROTOCOL_ID)
            ' Protocol IDs 4 and 7 select VR13 with 10 mV and 5 mV VID steps, and 9 selects VR14
            ' with 5 mV. ID &HA and any other value fall back to VR14 with 10 mV.
            Select Case mode

                Case &H4
                    radVR13.Checked = True
                    vidStep = 0.01
                Case &H7
                    radVR13.Checked = True
                    vidStep = 0.005
                Case &H9
                    radVR14.Checked = True
                    vidStep = 0.005
                Case &HA
                    radVR14.Checked = True
                    vidStep = 0.01
                Case Else
                    radVR14.Checked = True
                    vidStep = 0.01

            End Select

            If DeviceInDesign.DeviceMode = "SVID" Then
                accumulator = GetBufferValue(MalibuR1RegisterModule.MalibuR1.SVID_VBOOT)
                ' Code &HFE and code 0 both leave Vboot at 0. Any other code maps as (code + 49)
                ' times the VID step, for example code 51 with a 10 mV step gives (51 + 49) x 0.01
                ' = 1.00 V.
                If accumulator = &HFE Then
                    vbootVoltage = 0
                Else
                    If accumulator <> 0 Then
                        vbootVoltage = (accumulator + 49) * vidStep
                    End If
                End If
                nudVboot.Value = vbootVoltage

            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                ' PMBus mode skips the SVID code and instead decodes Vboot as a LINEAR16 value
                ' from command &H21.
                nudVboot.Value = DecodeLinear16Value(&H21)
            End If

            cboROVP.SelectedIndex = GetBufferValue(MalibuR1RegisterModule.MalibuR1.RELATIVE_OVP_THRESH)
            cboFOVP.SelectedIndex = GetBufferValue(MalibuR1RegisterModule.MalibuR1.FIXED_OVP_THRESH)

            ' The decoded switching frequency must equal one of the combo items exactly; if none
            ' match, the loop ends and the selection stays at -1 from the clean-up.
            accumulator = DecodeLinear11Value(&H33)
            For i = 0 To cboFsw.Items.Count - 1
                If accumulator = cboFsw.Items(i) Then
                    cboFsw.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Both radio buttons read the same FCCM bit with opposite senses, so exactly one of
            ' FCCM and DEM ends up checked.
            radFCCM.Checked = Int2Bln(GetBufferValue(MalibuR1RegisterModule.MalibuR1.FCCM_MODE))
            radDEM.Checked = Not (Int2Bln(GetBufferValue(MalibuR1RegisterModule.MalibuR1.FCCM_MODE)))

        Catch ex As Exception
            MessageBox.Show("Some settings could not be loaded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub


#End Region

#Region "*** Wizard Controls ***"





#End Region

End Class
