''' <summary>
''' Shows and edits the input settings of one MalibuR1 device, taking values both from named
''' registers and from four PMBus codes. RefreshForm reads everything into the controls whenever the
''' form loads, becomes visible again, is refreshed, or the main form announces a "MalibuR1" change.
''' Write pushes the control values back through UsbCommandModule and then raises that same
''' notification, so this form rereads what was written. Any control change marks the Write button
''' with an asterisk until the next refresh or write. The group and device indices captured at
''' refresh decide which device a later write goes to.
''' </summary>
Public Class MalibuR1InputSettings
    ''' <summary>
    ''' Stays False until Load has run, so a visibility change before that does not trigger a
    ''' refresh.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to the main form so its PropertyChanged events reach RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If (e.PropertyName = "MalibuR1") Then
            RefreshForm()
        End If
    End Sub
    Private Sub SequoiaOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Refreshes each time the form is shown again after being hidden by Close.
        If Me.Visible And FormLoaded Then RefreshForm()
    End Sub
    Private Sub MalibuR1OutputSettings_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        RefreshForm()
        FormLoaded = True
    End Sub
    ''' <summary>
    ''' Copied from GlobalVariables in RefreshForm and used by UpdateRegisters, so a write goes to
    ''' the device last shown even if the global selection has changed since.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If Use8BitAddress Then
            ' In 8-bit mode the stored address is doubled, so 0x20 shows as 0x40; PadLeft keeps
            ' two hex digits, as in 0x05.
            Me.Text = "Input Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Input Settings - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If
        Dim m_VinSel As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.INPUT_POWER_VIN_SEL)
        Dim m_SenseMode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_SENSE_MODE)
        Dim m_Gain As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_GAIN_USER)
        Dim m_Offset As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_OFFSET_USER)
        Dim m_IinRsense As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_RSENSE_VALUE)
        Dim m_MaxPower As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.SVID_PWR_IN_MAX)
        Dim m_SenseEnable As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_SENSE_PD)

        cboVinSource.SelectedIndex = m_VinSel
        Dim m_dataHex As String
        Dim m_value As Single
        Dim m_exp As Single

        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 53, 2)
        m_dataHex = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 53), -1)
        ' The 16 bits split into a 5-bit exponent and an 11-bit mantissa; mantissa 25 with
        ' exponent bits 11111 (-1) gives 25 × 2^-1 = 12.5.
        m_value = Sbin2Sng(m_dataHex.Substring(5))
        m_exp = Sbin2Sng(m_dataHex.Substring(0, 5))
        SetValue(nudVinOn, m_value * (2 ^ m_exp))

        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 54, 2)
        m_dataHex = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 54), -1)
        m_value = Sbin2Sng(m_dataHex.Substring(5))
        m_exp = Sbin2Sng(m_dataHex.Substring(0, 5))
        SetValue(nudVinOff, m_value * (2 ^ m_exp))

        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 85, 2)
        m_dataHex = Hex2Bin(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 85), -1)
        m_value = Sbin2Sng(m_dataHex.Substring(5))
        m_exp = Sbin2Sng(m_dataHex.Substring(0, 5))
        SetValue(nudVinOVP, m_value * (2 ^ m_exp))

        UsbCommandModule.ReadPMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 86, 1)
        ' A stored "00" selects the first response; any other byte selects the second.
        If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 86) = "00" Then
            cboVinOvpResponse.SelectedIndex = 0
        Else
            cboVinOvpResponse.SelectedIndex = 1
        End If

        ' Mode values of 2 or more all show as index 2, so pressing Write stores 2 for them.
        If m_SenseMode < 2 Then
            cboIinSenseMode.SelectedIndex = m_SenseMode
        Else
            cboIinSenseMode.SelectedIndex = 2
        End If
        SetValue(nudIinSenseGain, m_Gain)
        SetValue(nudIinOffset, UtilityModule.UInt2Int(m_Offset, 6))
        ' Values of 11 or more all show as the last entry, index 11.
        If m_IinRsense < 11 Then
            cboIinRsense.SelectedIndex = m_IinRsense
        Else
            cboIinRsense.SelectedIndex = 11
        End If
        ' The register holds half the displayed power: a raw 50 shows as 100.
        SetValue(nudMaxInputPower, m_MaxPower * 2) ' ScaleValue
        cboInputSense.SelectedIndex = m_SenseEnable
        ' Setting the controls above fires their change handlers and adds the asterisk; resetting
        ' the text last clears it.
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As System.EventArgs) Handles btnRefresh.Click
        RefreshForm()
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Also reaches this form's own RegisterUpdate handler, which rereads the device after the
        ' write.
        frmMain.NotifyPropertyChanged("MalibuR1") ' Update global register list
        btnWrite.Text = "Write to device"
    End Sub
    ''' <summary>
    ''' Named registers are set one by one, written as a list, then the PMBus codes are encoded and
    ''' written; the PMBus writes run whatever the register write returns.
    ''' </summary>
    Private Sub UpdateRegisters()
        Dim m_registerList As New List(Of MalibuModule.MalibuRegisterClass)
        m_registerList.Add(MalibuR1.INPUT_POWER_VIN_SEL)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.INPUT_POWER_VIN_SEL, cboVinSource.SelectedIndex)
        m_registerList.Add(MalibuR1.IIN_SENSE_MODE)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_SENSE_MODE, cboIinSenseMode.SelectedIndex)
        m_registerList.Add(MalibuR1.IIN_GAIN_USER)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_GAIN_USER, CInt(nudIinSenseGain.Value))
        m_registerList.Add(MalibuR1.IIN_OFFSET_USER)
        ' Int2UInt reverses the 6-bit conversion used on read, so negative offsets round-trip.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_OFFSET_USER, UtilityModule.Int2UInt(CInt(nudIinOffset.Value), 6))
        m_registerList.Add(MalibuR1.IIN_RSENSE_VALUE)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_RSENSE_VALUE, cboIinRsense.SelectedIndex)
        m_registerList.Add(MalibuR1.SVID_PWR_IN_MAX)
        ' Halves the shown power; CInt rounds half to even, so 101 gives 50.5 and stores 50.
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.SVID_PWR_IN_MAX, CInt(nudMaxInputPower.Value / 2)) ' ScaleValue
        m_registerList.Add(MalibuR1.IIN_SENSE_PD)
        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, MalibuR1.IIN_SENSE_PD, cboInputSense.SelectedIndex)

        'Write registers
        Dim m_retVal As Integer
        m_retVal = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, m_registerList)
        ' Only a return of 0 reads the list back; any other value leaves it unread.
        If m_retVal = 0 Then UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, m_registerList)

        Dim m_exp3 As Integer
        Dim m_dataBin As String
        Dim m_data As Integer
        m_exp3 = -1

        ' Exponent bits 11111 mean -1, so the mantissa is the voltage in half steps: 12.5 becomes
        ' 25, giving bits 11111 00000011001.
        m_dataBin = "11111"

        ' The division result is rounded to a whole mantissa, so values between half steps are
        ' stored at the nearest step.
        m_data = nudVinOn.Value / (2 ^ m_exp3)
        m_dataBin &= Int2Bin(m_data, 11)
        ' The 16-bit string is split into two bytes, each turned into two hex characters, before
        ' the write sends two bytes.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 53) = Bin2Hex(m_dataBin.Substring(0, 8)) & Bin2Hex(m_dataBin.Substring(8, 8))
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 53, 2)

        m_data = nudVinOff.Value / (2 ^ m_exp3)
        m_dataBin = "11111" & Int2Bin(m_data, 11)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 54) = Bin2Hex(m_dataBin.Substring(0, 8)) & Bin2Hex(m_dataBin.Substring(8, 8))
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 54, 2)

        m_exp3 = -4
        ' Exponent bits 11100 mean -4, so the value is stored in sixteenths: 13.25 becomes a
        ' mantissa of 212.
        m_dataBin = "11100"
        m_data = nudVinOVP.Value / (2 ^ m_exp3)
        m_dataBin &= Int2Bin(m_data, 11)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 85) = Bin2Hex(m_dataBin.Substring(0, 8)) & Bin2Hex(m_dataBin.Substring(8, 8))
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 85, 2)

        If cboVinOvpResponse.SelectedIndex = 0 Then
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 86) = "00"
        Else
            ' The second response choice is stored as "80", which reads back as index 1 on
            ' refresh.
            Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PMBusData(0, 86) = "80"
        End If
        UsbCommandModule.WritePMBusByCode(SelectedGroupIndex, SelectedDeviceIndex, 86, 1)

    End Sub
    Private Sub cboVinOvpResponse_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboIinSenseMode.SelectedIndexChanged, cboVinSource.SelectedIndexChanged, cboVinOvpResponse.SelectedIndexChanged, cboIinRsense.SelectedIndexChanged, cboInputSense.SelectedIndexChanged
        ' Marks unsaved edits; shared by every combo box on the form.
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudVinOn_ValueChanged(sender As Object, e As System.EventArgs) Handles nudVinOVP.ValueChanged, nudIinSenseGain.ValueChanged, nudVinOn.ValueChanged, nudMaxInputPower.ValueChanged, nudIinOffset.ValueChanged, nudIinSenseGain.ValueChanged, nudVinOff.ValueChanged
        ' Marks unsaved edits for every numeric control; RefreshForm and Write clear the mark.
        btnWrite.Text = "Write to device*"
    End Sub

End Class
