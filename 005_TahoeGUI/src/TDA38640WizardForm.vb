' Holds the state and startup logic of a settings wizard for one device part. The constructor
' copies a 1024-entry configuration into DeviceInDesign. The Load handler hides the tab headers,
' then calls RestoreBasicSettings to fill the basic-settings controls from that buffer.
' RestoreBasicSettings first blanks those controls through CleanUpSettings. It then picks SVID or
' PMBus mode from a buffer field, and that mode decides how Icc max and Vboot are read and shown.
' Lookup tables for slew rates, fault-response bit strings and summary rows are kept as fields for
' the rest of the class.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports Device_Settings_DLL

Partial Public Class TDA38640Wizard
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Dim deviceName As String = ""
    Dim loopName As String = ""
    Dim DeviceInDesign As New DeviceClass(DeviceClassConstants.PN_TDA38640)

    Dim lstInvalidAddress As New List(Of Integer)(New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 12, 40, 55, 97, 120, 121, 122, 123, 124, 125, 126, 127})

    Dim tabError As Boolean = False
    Dim formError As Boolean = False
    ''' <summary>
    ''' Set to True as the first step of Load, so it is already True while RestoreBasicSettings
    ''' writes the controls.
    ''' </summary>
    Dim formLoaded As Boolean = False

    ''' <summary>
    ''' Layout sizes come in two sets, original and summary, each giving the form size, splitter
    ''' size, split distance and tab size; every summary value is larger than its original
    ''' counterpart.
    ''' </summary>
    Dim originalFormSize As New System.Drawing.Size(773, 455)
    Dim originalSplitterSize As New System.Drawing.Size(513, 416)
    Dim originalSplitDistance As Integer = 369
    Dim originalTabSize As New System.Drawing.Size(513, 369)

    Dim summaryFormSize As New System.Drawing.Size(1049, 579)
    Dim summarySplitterSize As New System.Drawing.Size(792, 540)
    Dim summarySplitDistance As Integer = 493
    Dim summaryTabSize As New System.Drawing.Size(787, 488)


    ''' <summary>
    ''' Sixteen fast slew-rate values in rising order, 5 apart except for the step from 70 to 80.
    ''' </summary>
    Dim slewRateFast() As Integer = New Integer() {10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60, 65, 70, 80, 85, 90}
    ''' <summary>
    ''' Four slow-rate ratios, each half the one before, from 0.5 down to 0.0625.
    ''' </summary>
    Dim slewRateSlowRatio() As Single = New Single() {0.5, 0.25, 0.125, 0.0625}

    ''' <summary>
    ''' Fault responses are held as strings of binary digits, two or five characters long.
    ''' </summary>
    Dim strIgnore As String = "00"
    Dim strShutdown As String = "10000"
    Dim strRetry As String = "10"
    Dim strRestart As String = "11"

    Dim currentCatagory As String = ""
    Dim previousCatagory As String = ""
    ''' <summary>
    ''' Indexes run 0 to 52 in the first dimension and 0 to 1 in the second, giving 53 rows of two
    ''' strings.
    ''' </summary>
    Dim lvwDecodeItem(52, 1) As String

    Dim registerBuffer As Integer = 0
    Dim localBuffer As Integer = 1

    ''' <summary>
    ''' Each row has five columns: "0" marks a heading row and "1" an item row, then the label, a
    ''' key, and for pmb rows "1" or "2" plus a hex register code.
    ''' </summary>
    Dim SummaryItem(,) As String = {{"0", "General Settings", "", "", ""}, _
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
    ''' The array holds 245 strings in 5 columns, so this gives 49; the / operator yields a Double,
    ''' which is converted back to Integer on assignment.
    ''' </summary>
    Dim summaryItemLength As Integer = (SummaryItem.Length / 5)

#End Region

#Region "Controls"

    ''' <summary>
    ''' Created in code rather than by the designer; WithEvents lets Handles clauses bind to it.
    ''' </summary>
    Private WithEvents btnSaveConfig As New System.Windows.Forms.Button

#End Region

#Region "Designer"

    Private Sub BuildRegisterDictionary()

    End Sub

    Public Sub New(ByVal InitialConfiguration() As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' InitialConfiguration must hold at least 1024 entries, one per buffer index, or this loop
        ' throws IndexOutOfRangeException.
        For ByteIndex As Integer = 0 To 1023
            DeviceInDesign.Buffer(ByteIndex) = InitialConfiguration(ByteIndex)
        Next
        ' The wizard sets no PMBus address: the device keeps the board's.
        DeviceInDesign.LoopNumber(0).PMBusAddress = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress

    End Sub

    Private Sub TDA38640Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        formLoaded = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = DeviceInDesign.PartNumber + " Wizard"

        ' Flat buttons with a 0-by-1 item size in Fixed mode, together with the blank page texts
        ' below, leave the tab headers no visible area, so pages can only be changed from code.
        Me.tabDesignWizard.Appearance = TabAppearance.FlatButtons
        Me.tabDesignWizard.ItemSize = New System.Drawing.Size(0, 1)
        Me.tabDesignWizard.SizeMode = TabSizeMode.Fixed

        For Each tp As TabPage In Me.tabDesignWizard.TabPages
            tp.Text = ""
        Next

        ' Called on both sides of RestoreBasicSettings, with the same error provider and control
        ' collection each time.
        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)

        RestoreBasicSettings()

        setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)

        ' The timer starts only after the controls hold their restored values.
        tmrErrorProvider.Enabled = True

    End Sub 'Form Load

#End Region

#Region "Setup GUI Functions"

    ''' <summary>
    ''' Blanks every basic-settings control: numbers to 0, combo boxes to no selection, texts empty,
    ''' and radio buttons off. The offset text is set to 00 so that it stays a parseable hex string.
    ''' </summary>
    Private Sub CleanUpSettings()
        Me.txtDeviceName.Text = ""
        Me.txtRailName.Text = ""
        Me.nudVin.Value = 0
        Me.cboAOCP.SelectedIndex = -1

        Me.cboZeroSettings.SelectedIndex = -1

        Me.nudI2cAddress.Value = 0
        Me.chkAddressOffset.Checked = False
        Me.txtAddrOffset.Text = "00"
        Me.lblActualI2CAddr.Text = ""
        Me.nudSvidAddress.Value = 0
        Me.cboAllCallAddr.SelectedIndex = -1

        Me.radVR13.Checked = False
        Me.radVR14.Checked = False
        Me.nudVboot.Value = 0
        Me.cboROVP.SelectedIndex = -1
        Me.cboFOVP.SelectedIndex = -1

        Me.cboFsw.SelectedIndex = -1
        Me.radFCCM.Checked = False
        Me.radDEM.Checked = False

    End Sub

    ''' <summary>
    ''' Applies the same reset to the extended-settings controls; nudExtTempMax is the one value set
    ''' to 64 rather than 0.
    ''' </summary>
    Private Sub CleanUpExtendedSettings()
        Me.nudExtTonRise.Value = 0
        Me.cboExtFsw.SelectedIndex = -1
        Me.cboExtStartupCondition.SelectedIndex = -1
        Me.cboExtENPinBehavior.SelectedIndex = -1
        Me.cboExtOperation.SelectedIndex = -1
        Me.nudExtVboot.Value = 0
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
        Me.nudExtTempMax.Value = 64
        Me.nudExtAlertDelay.Value = 0
        Me.cboExtSlewRateFast.SelectedIndex = -1
        Me.cboExtSlewRateSlow.SelectedIndex = -1
        Me.radExtVR13.Checked = False
        Me.radExtVR14.Checked = False
        Me.radExt5mV.Checked = False
        Me.radExt10mV.Checked = False
    End Sub

    Private Sub RestoreBasicSettings()
        Dim tmpValue As Integer
        Dim tmpCombo As Integer
        Dim tmpSingle As Single
        ' One handler covers the whole restore. The first exception stops it with a message, so
        ' every control after the failing step keeps the value CleanUpSettings gave it.
        Try
            ' Resetting first means any control the restore cannot set stays blank instead of
            ' keeping an older value.
            Call CleanUpSettings()

            ' Mode 1 selects SVID, where Icc max is whole numbers; any other value selects PMBus,
            ' where it moves in sixteenths shown to two decimals.
            If GetBufferValue(Malibu.SVID_MODE) = 1 Then
                DeviceInDesign.DeviceMode = "SVID"
                Me.nudIccMax.DecimalPlaces = 0
                Me.nudIccMax.Increment = 1
            Else
                DeviceInDesign.DeviceMode = "PMBus"
                Me.nudIccMax.DecimalPlaces = 2
                Me.nudIccMax.Increment = 0.0625
            End If
            ' voutMode is set before any of the decoding below.
            voutMode = Sbin2Sng(Int2Bin(DecodeLinear11Value(&H20), 5))

            ' Falls back to the part number when the device has no text of its own.
            If DeviceInDesign.DeviceText <> "" Then
                Me.txtDeviceName.Text = DeviceInDesign.DeviceText
            Else
                Me.txtDeviceName.Text = DeviceInDesign.PartNumber
            End If

            Me.txtRailName.Text = DeviceInDesign.LoopNumber(0).LoopText
            Me.nudVin.Value = DeviceInDesign.LoopNumber(0).nudVin

            If DeviceInDesign.DeviceMode = "SVID" Then
                Me.nudIccMax.Value = GetBufferValue(Malibu.SVID_ICC_MAX)
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                ' In PMBus mode the field is read from code &H46, which SummaryItem lists as the
                ' Iout OC fault limit.
                Me.nudIccMax.Value = DecodeLinear11Value(&H46)
            End If

            tmpValue = GetBufferValue(Malibu.AOCP_THRESH_SEL)
            ' Raw values above 5 all map to the last entry, index 6; for example, a raw 7 selects
            ' index 6, while raw 0 to 5 select the matching index.
            If tmpValue > 5 Then
                Me.cboAOCP.SelectedIndex = 6
            Else
                Me.cboAOCP.SelectedIndex = tmpValue
            End If

            Me.cboZeroSettings.SelectedIndex = GetBufferValue(Malibu.LOOP_COMPENSATION_FILTER_ZERO_0)

            Me.nudI2cAddress.Value = GetBufferValue(Malibu.I2C_DEVICE_ADDR)

            ' The checkbox shows the inverse of the disable bit, so a cleared bit means the offset
            ' is in use.
            Me.chkAddressOffset.Checked = Not (Int2Bln(GetBufferValue(Malibu.I2C_DISABLE_ADDR_OFFSET)))
            Me.txtAddrOffset.Text = Hex(DeviceInDesign.I2CAddressOffset).PadLeft(2, "0")
            ' Adds the address and the hex offset, then shows the sum in hex. For example, address
            ' 64 (&H40) with offset "08" gives &H48, shown as "48".
            Me.lblActualI2CAddr.Text = Hex(Me.nudI2cAddress.Value + CInt("&H" + Me.txtAddrOffset.Text)).PadLeft(2, "0")
            Me.nudSvidAddress.Value = GetBufferValue(Malibu.SVID_LOCAL_ADDRESS)
            Me.cboAllCallAddr.SelectedIndex = GetBufferValue(Malibu.SVID_ALLCALL_ACT)

            tmpCombo = GetBufferValue(Malibu.SVID_PROTOCOL_ID)
            ' Protocol IDs 4 and 7 select VR13, and 9, 10 and any other value select VR14; 7 and 9
            ' set a 0.005 VID step, and all others set 0.01.
            Select Case tmpCombo
                Case 4 : Me.radVR13.Checked = True : vidStep = 0.01
                Case 7 : Me.radVR13.Checked = True : vidStep = 0.005
                Case 9 : Me.radVR14.Checked = True : vidStep = 0.005
                Case 10 : Me.radVR14.Checked = True : vidStep = 0.01
                Case Else : Me.radVR14.Checked = True : vidStep = 0.01
            End Select
            If DeviceInDesign.DeviceMode = "SVID" Then
                tmpCombo = GetBufferValue(Malibu.SVID_VBOOT)
                ' 254 gives 0 V. Other nonzero codes give (code + 49) * vidStep; for example, code
                ' 100 with a 0.005 step gives 149 * 0.005 = 0.745 V. Code 0 leaves tmpSingle at
                ' its default of 0.
                If tmpCombo = 254 Then
                    tmpSingle = 0
                ElseIf tmpCombo <> 0 Then
                    tmpSingle = (tmpCombo + 49) * vidStep
                End If
                Me.nudVboot.Value = tmpSingle
            ElseIf DeviceInDesign.DeviceMode = "PMBus" Then
                ' In PMBus mode, Vboot is read as a Linear16 value from code &H21 instead.
                Me.nudVboot.Value = DecodeLinear16Value(&H21)
            End If
      
            Me.cboROVP.SelectedIndex = GetBufferValue(Malibu.RELATIVE_OVP_THRESH)
            Me.cboFOVP.SelectedIndex = GetBufferValue(Malibu.FIXED_OVP_THRESH)

            tmpValue = DecodeLinear11Value(&H33)

            ' Selects the first item equal to the decoded frequency; with no match, the box keeps
            ' the -1 set by CleanUpSettings.
            For l As Integer = 0 To Me.cboFsw.Items.Count - 1
                If tmpValue = Me.cboFsw.Items(l) Then
                    Me.cboFsw.SelectedIndex = l
                    Exit For
                End If
            Next

            ' Both radios read the same bit, so exactly one of FCCM or DEM ends up checked.
            Me.radFCCM.Checked = Int2Bln(GetBufferValue(Malibu.FCCM_MODE))
            Me.radDEM.Checked = Not (Int2Bln(GetBufferValue(Malibu.FCCM_MODE)))
        Catch ex As Exception
            ' The form still opens after this message, showing whatever was restored before the
            ' failure.
            MessageBox.Show("Some settings could not be loaded: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


#End Region

End Class
