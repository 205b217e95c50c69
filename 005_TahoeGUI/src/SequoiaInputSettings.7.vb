' Pushes the input-settings form's values into the selected device and writes them to the hardware
' in one batch. Sense-resistor values go straight into the shared GlobalVariables.Board device
' entry. Register fields are first changed in the model with UpdateRegisterValue, and each one is
' also added to a RegList. WriteRegisterList then sends only the registers in that list, and its
' result code sets the error icon on the Write button.
Imports TahoeGUI.SequoiaRegisterModule.Sequoia
Imports TahoeGUI.UsbCommandModule

Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

#Region " Helper Variables "

#End Region

#Region " Update Registers "
    Private Sub UpdateRegisters()
        Dim ErrorFlag As Int32
        ' Collects every register changed below; any register set in the model but left out of
        ' this list is not written to the device.
        Dim RegList As New List(Of RegisterClass)
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = nudVinSenseR1.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = nudVinSenseR2.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = nudVauxSenseR1.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = nudVauxSenseR2.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VsysSenseR1 = nudVsysSenseR1.Value
        GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VsysSenseR2 = nudVsysSenseR2.Value
        ' Only the direct child controls of each tab page are handed to the overload, which
        ' receives the same RegList to add to.
        For Each page As TabPage In tbcTopLevel.TabPages
            For Each obj As Control In page.Controls
                UpdateRegisters(obj, RegList)
            Next
        Next

        If chkCommonFootprint.Checked = True Then
            ' With common footprint enabled, PI_MEAS_EN and IIN_EST_EN are forced to 0 whatever
            ' other controls set.
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.COMMON_FOOTPRINT_EN, 1)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
            If cboIinSource.SelectedIndex <> -1 Then
                ' ISYS_SRC_SEL is cleared only when a source is selected and it is not the Isys
                ' option; with no selection it is left unchanged and not written.
                If cboIinSource.SelectedItem <> "Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)" Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                    RegList.Add(Sequoia.ISYS_SRC_SEL)
                End If
            End If
            RegList.Add(Sequoia.COMMON_FOOTPRINT_EN)
            RegList.Add(Sequoia.PI_MEAS_EN)
            RegList.Add(Sequoia.IIN_EST_EN)
        Else
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.COMMON_FOOTPRINT_EN, 0)
            RegList.Add(Sequoia.COMMON_FOOTPRINT_EN)
        End If

        ' Full scale is scaled by 100 and split into bytes, e.g. 12.5 gives 1250, so MSB = 1250 \
        ' 256 = 4 and LSB = 1250 Mod 256 = 226.
        Dim MSB As Integer = (nudVinFullscale.Value * 100) \ 256
        Dim LSB As Integer = (nudVinFullscale.Value * 100) Mod 256

        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIN_FULLSCALE_H, MSB)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIN_FULLSCALE_L, LSB)
        RegList.Add(Sequoia.LP0_VIN_FULLSCALE_H)
        RegList.Add(Sequoia.LP0_VIN_FULLSCALE_L)

        ' Both LP0 and LP1 always get the same full-scale bytes.
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIN_FULLSCALE_H, MSB)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIN_FULLSCALE_L, LSB)
        RegList.Add(Sequoia.LP1_VIN_FULLSCALE_H)
        RegList.Add(Sequoia.LP1_VIN_FULLSCALE_L)

        ' The plain VIN_FULLSCALE pair is written only when common footprint is off.
        If chkCommonFootprint.Checked = False Then
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_H, MSB)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_L, LSB)
            RegList.Add(Sequoia.VIN_FULLSCALE_H)
            RegList.Add(Sequoia.VIN_FULLSCALE_L)
        End If

        ErrorFlag = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegList)
        ' 0 clears any earlier error icon, -1 points to the USB link, and any other code is
        ' reported as an I2C bus interruption.
        If ErrorFlag = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf ErrorFlag = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub
#End Region

End Class
