''' <summary>
''' Windows form that shows and edits one MalibuR2 device's input settings. It mixes plain device
''' registers (read through GetRegisterValue) with four PMBus input-voltage commands. RefreshForm
''' fills the controls for the device selected in GlobalVariables. btnWrite pushes them back through
''' UpdateRegisters, then raises the main form's "MalibuR2" PropertyChanged. That event brings every
''' listener, this form included, back through RefreshForm, so the controls end up showing the
''' values read back from the device. The asterisk on btnWrite marks edits not yet written.
''' </summary>
Public Class MalibuR2InputSettings

    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Main form whose "MalibuR2" property change tells this form to reload, including the change
    ''' this form raises itself after a write.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain


    ''' <summary>
    ''' Group and device captured by the last RefreshForm; UpdateRegisters writes to this pair even
    ''' if the global selection has moved since.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "MalibuR2" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded stops a visibility change from refreshing before Load has done its own first
        ' refresh.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub MalibuR2OutputSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshForm()
        FormLoaded = True
    End Sub


    Private Sub RefreshForm()

        ' With no device selected the form keeps showing the device it last showed.
        If GlobalVariables.SelectedDeviceIndex = -1 Then Exit Sub
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If GlobalVariables.Use8BitAddress = True Then
            ' In 8-bit mode the 7-bit I2C address is shifted left one bit, so address 0x30 shows
            ' as 0x60; both titles pad to at least two hex digits.
            Me.Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Input Settings - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' Register values are fetched up front; the combo and numeric controls below map them one
        ' to one unless a clamp is noted.
        Dim inputPowerVinSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.INPUT_POWER_VIN_SEL)
        Dim iinSenseMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_SENSE_MODE)
        Dim iinGainUser As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_GAIN_USER)
        Dim iinOffsetUser As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_OFFSET_USER)
        Dim iinRsenseValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_RSENSE_VALUE)
        Dim svidPwrInMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_PWR_IN_MAX)
        Dim iinSensePD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_SENSE_PD)

        cboVinSource.SelectedIndex = inputPowerVinSel

        'Vin_ON LCP
        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 53, 2)
        ' The two-byte reply is split as bits: the first 5 form the exponent and the remaining 11
        ' the mantissa, giving mantissa times 2 to the exponent. For example, exponent bits 11111
        ' read as -1 and mantissa 9 give 4.5.
        Dim strVinOnBin As String = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 53))
        Dim vinOnMantissa As Single = Sbin2Sng(strVinOnBin.Substring(5))
        Dim vinOnExp As Single = Sbin2Sng(strVinOnBin.Substring(0, 5))
        setValue(nudVinOn, vinOnMantissa * 2 ^ vinOnExp)

        'Vin_Off LCP
        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 54, 2)
        Dim strVinOffBin As String = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 54))
        Dim vinOffMantissa As Single = Sbin2Sng(strVinOffBin.Substring(5))
        Dim vinOffExp As Single = Sbin2Sng(strVinOffBin.Substring(0, 5))
        setValue(nudVinOff, vinOffMantissa * 2 ^ vinOffExp)

        'Vin_OVP_Fault_Limit LCP
        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 85, 2)
        Dim strVinOvpBin As String = Hex2Bin(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 85))
        Dim vinOvpMantissa As Single = Sbin2Sng(strVinOvpBin.Substring(5))
        Dim vinOvpExp As Single = Sbin2Sng(strVinOvpBin.Substring(0, 5))
        setValue(nudVinOVP, vinOvpMantissa * 2 ^ vinOvpExp)

        'Vin_OV_Fault_Response LCP
        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 86, 1)
        ' Only "00" maps to the first response choice; any other byte shows as the second choice,
        ' and a later write stores it as "80".
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 86) = "00" Then
            cboVinOvpResponse.SelectedIndex = 0
        Else
            cboVinOvpResponse.SelectedIndex = 1
        End If

        'IIN_Sense_Mode
        If iinSenseMode < 2 Then
            ' Raw modes 0 and 1 select their own entries; any value of 2 or more shares the third
            ' entry.
            cboIinSenseMode.SelectedIndex = iinSenseMode
        Else
            cboIinSenseMode.SelectedIndex = 2
        End If


        'IIN_Gain_Value
        setValue(nudIinSenseGain, iinGainUser)

        'IIN_Offset_User
        setValue(nudIinOffset, UInt2Int(iinOffsetUser, 6))

        'IIN R_Sense
        If iinRsenseValue < 11 Then
            ' Values 11 and above all show the last entry, so writing without changing it stores
            ' 11.
            cboIinRsense.SelectedIndex = iinRsenseValue
        Else
            cboIinRsense.SelectedIndex = 11
        End If

        'SVID_PWR_IN_MAX
        setValue(nudMaxInputPower, svidPwrInMax * 2)

        'IIN_Sense_PD
        cboInputSense.SelectedIndex = iinSensePD


        ' Setting the controls above fires the change handlers that add the asterisk, so the
        ' caption is reset after every control is filled.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call RefreshForm()
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Call UpdateRegisters()
        ' Raising the event triggers RefreshForm through RegisterUpdate_Event, reloading the
        ' controls from the device after the write.
        frmMain.NotifyPropertyChanged("MalibuR2")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub UpdateRegisters()

        ' Collects the registers staged below so they go out in one WriteRegisterList call.
        Dim regList As New List(Of MalibuRegisterClass)

        'INPUT_POWER_VIN_SEL
        regList.Add(MalibuR2.INPUT_POWER_VIN_SEL)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.INPUT_POWER_VIN_SEL, cboVinSource.SelectedIndex)

        'IIN_SENSE_MODE
        regList.Add(MalibuR2.IIN_SENSE_MODE)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_SENSE_MODE, cboIinSenseMode.SelectedIndex)

        'IIN_GAIN_USER
        regList.Add(MalibuR2.IIN_GAIN_USER)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_GAIN_USER, nudIinSenseGain.Value)

        'IIN_OFFSET_USER
        regList.Add(MalibuR2.IIN_OFFSET_USER)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_OFFSET_USER, Int2UInt(nudIinOffset.Value, 6))

        'IIN_RSENSE_VALUE
        regList.Add(MalibuR2.IIN_RSENSE_VALUE)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_RSENSE_VALUE, cboIinRsense.SelectedIndex)

        'SVID_PWR_IN_MAX
        regList.Add(MalibuR2.SVID_PWR_IN_MAX)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.SVID_PWR_IN_MAX, nudMaxInputPower.Value / 2)

        'IIN_SENSE_PD
        regList.Add(MalibuR2.IIN_SENSE_PD)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR2.IIN_SENSE_PD, cboInputSense.SelectedIndex)

        'Write pointers and register values
        If UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList) = 0 Then
            ' A zero result means the write went through; reading the list back refreshes the
            ' stored values that RefreshForm later shows. The PMBus writes below run whatever the
            ' result.
            UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
        End If

        'VIN_ON limit
        Dim pmbusExp As Integer = -1
        ' The exponent is fixed at -1, written as the 5-bit pattern 11111, so VIN_ON and VIN_OFF
        ' have 0.5 steps. For example, 4.5 gives mantissa 9, and the bits 1111100000001001 are
        ' sent as bytes 11111000 and 00001001.
        Dim strPmbusBin As String = "11111"
        ' Assigning the Double to an Integer rounds to the nearest whole mantissa, so values
        ' between steps snap to a multiple of 0.5.
        Dim pmbusMant As Integer = nudVinOn.Value / (2 ^ pmbusExp)
        strPmbusBin = strPmbusBin & Int2Bin(pmbusMant, 11)
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 53) = Bin2Hex(strPmbusBin.Substring(0, 8)) & Bin2Hex(strPmbusBin.Substring(8, 8))
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 53, 2)

        'VIN_OFF limit
        pmbusMant = nudVinOff.Value / (2 ^ pmbusExp)
        strPmbusBin = "11111" & Int2Bin(pmbusMant, 11)
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 54) = Bin2Hex(strPmbusBin.Substring(0, 8)) & Bin2Hex(strPmbusBin.Substring(8, 8))
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 54, 2)

        'Vin OVP Fault Limit
        pmbusExp = -4
        ' The OVP limit uses exponent -4, the 5-bit pattern 11100, for 0.0625 steps; 13.0 gives
        ' mantissa 208.
        strPmbusBin = "11100"
        pmbusMant = nudVinOVP.Value / (2 ^ pmbusExp)
        strPmbusBin = strPmbusBin & Int2Bin(pmbusMant, 11)
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 85) = Bin2Hex(strPmbusBin.Substring(0, 8)) & Bin2Hex(strPmbusBin.Substring(8, 8))
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 85, 2)

        'Vin OVP Response
        If cboVinOvpResponse.SelectedIndex = 0 Then
            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 86) = "00"
        Else
            ' The second response choice is always written as "80", whatever byte was read from
            ' the device.
            GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 86) = "80"
        End If
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 86, 1)

    End Sub

    ''' <summary>
    ''' Any combo change marks the form as holding edits not yet written.
    ''' </summary>
    Private Sub cboVinOvpResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVinOvpResponse.SelectedIndexChanged, cboIinSenseMode.SelectedIndexChanged, cboIinRsense.SelectedIndexChanged, cboInputSense.SelectedIndexChanged, cboVinSource.SelectedIndexChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudVinOn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVinOn.ValueChanged, nudIinSenseGain.ValueChanged, nudIinOffset.ValueChanged, nudVinOVP.ValueChanged, nudMaxInputPower.ValueChanged, nudIinSenseGain.ValueChanged, nudVinOff.ValueChanged
        btnWrite.Text = "Write to device*"
    End Sub
End Class
