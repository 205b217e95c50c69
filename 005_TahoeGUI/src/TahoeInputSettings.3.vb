' Keeps the input-settings form and the selected device's registers in step, in both directions.
' RefreshForm walks the control tree recursively and loads each control from values that
' GetRegisterValue returns for SelectedGroupIndex and SelectedDeviceIndex. It scales numeric
' values by Delta and Offset, decodes combo boxes from enable fields and shutdown/hiccup mask
' bits, and shows or hides the Iin groups by part number. UpdateRegisters goes the other way: it
' stores the R1/R2 values on the device object, gathers registers from the tab pages into one list
' through its overload, writes that list in a single call and reports the result on the Write
' button. Both rely on ControlDictionary to map control names to registers.
Option Explicit On
Option Infer On

Imports System.Windows.Forms
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbCommandModule

Partial Public Class TahoeInputSettings

    Inherits System.Windows.Forms.Form

    ' The bit width of the extended shutdown-mask byte (bits 23..16) that the Vaux and Pin checks
    ' read bit by bit.
    Private Enum GroupBoxIndicator
        ''' <summary>
        ''' Passed as the width to Int2Bin, so the returned string has eight characters and the
        ''' Substring indexes 3 and 7 used below fall inside it.
        ''' </summary>
        Extended = 8
    End Enum

    ''' <summary>
    ''' Recursive: containers call back into this method for each child, and leaf controls are
    ''' loaded from the device. Every call, including each nested one, ends by resetting the Write
    ''' button caption, so one refresh of the tree sets it many times to the same text.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)   'Refreshes the form with current register values
        Dim registerItem As RegisterClass                   'Register corresponding to the form control
        ' Matching is on the exact runtime type. A control whose type only derives from a listed
        ' one, such as FlowLayoutPanel from Panel, matches no branch and is left as it is.
        Dim ControlType As Type = controlItem.GetType

        If ControlType = GetType(TabControl) Then                                   'If the control item is a tab control -
            Dim tabControlItem As TabControl = CType(controlItem, TabControl)
            ' Every tab page is visited, not only the selected one, so hidden pages are refreshed
            ' as well.
            For Each tabPageItem As TabPage In tabControlItem.TabPages
                For Each childControl As Control In tabPageItem.Controls
                    RefreshForm(childControl)
                Next childControl
            Next tabPageItem

        ElseIf ControlType = GetType(GroupBox) Then                                 'If the control item is a group box -
            Dim groupControlItem As GroupBox = CType(controlItem, GroupBox)
            For Each GroupChildControl As Control In groupControlItem.Controls
                RefreshForm(GroupChildControl)
            Next GroupChildControl

        ElseIf ControlType = GetType(Panel) Then                                 'If the control item is a panel -
            Dim panelControlItem As Panel = CType(controlItem, Panel)
            For Each PanelChildControl As Control In panelControlItem.Controls
                RefreshForm(PanelChildControl)
            Next PanelChildControl

        ElseIf ControlType = GetType(Button) Then                                   'If the control item is a button -
            'Do not consider

        ElseIf ControlType = GetType(PictureBox) Then                               'If the control item is a picture -
            'Do not consider

        ElseIf ControlType = GetType(CheckBox) Then                                 'If the control item is a check box -
            ' The register comes from ControlDictionary by control name, so a check box is
            ' refreshed only if its name has an entry there.
            registerItem = ControlDictionary(controlItem.Name)                      'Update the check box with the corresponding dictionary entry
            CType(controlItem, CheckBox).Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
            ' Updating textboxes and numeric updown controls here ================
        ElseIf ControlType = GetType(NumericUpDown) Then                           'If the control item is a numeric updown -
            Select Case controlItem.Name
                Case nudVinUVP.Name
                    Dim val As Single
                    Dim nud As NumericUpDown
                    registerItem = Tahoe.LPD_VIN_IUVP_THR
                    nud = nudVinUVP
                    ' Raw value times Delta plus Offset is then held to the 4..16 range. For
                    ' example, with Delta 0.5 and Offset 0, raw 40 gives 20 and is shown as 16,
                    ' while raw 4 gives 2 and is shown as 4. No warning is raised here, unlike the
                    ' OVP case.
                    val = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta + registerItem.Offset
                    If val < 4 Then
                        SetValue(nud, 4)
                    ElseIf val > 16 Then
                        SetValue(nud, 16)
                    Else
                        SetValue(nud, val)
                    End If
                Case nudVinOVP.Name
                    Dim nud As NumericUpDown = nudVinOVP
                    registerItem = Tahoe.LPD_VIN_IOVP_THR
                    ' UpdateVinOVP runs before the bounds are read below, so any change it makes
                    ' to nud.Minimum or nud.Maximum applies to this range check.
                    UpdateVinOVP()
                    ' No Offset is added here. An out-of-range value is clamped for display, and a
                    ' warning asks the user to write it back. An in-range value clears that
                    ' warning.
                    Dim val As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta
                    If val < Convert.ToSingle(nud.Minimum) Then
                        SetValue(nud, Convert.ToSingle(nud.Minimum))
                        SetWarning(nud, "Register value is below minimum (" & nud.Minimum & "). Please press Write to update the register.")
                    ElseIf val > Convert.ToSingle(nud.Maximum) Then
                        SetValue(nud, Convert.ToSingle(nud.Maximum))
                        SetWarning(nud, "Register value is above maximum (" & nud.Maximum & "). Please press Write to update the register.")
                    Else
                        SetValue(nud, val)
                        SetWarning(nud, "")
                    End If
                    ' Refer to table in the datasheet to see why these fields are not adjusted using minmax values
                    ' Datasheet registers note:
                    ' In order to have the optimum resolution in the reading, these bits must be programmed to the appropriate value based on the selected value of RPIMON
                Case nudVinSenseGain.Name, nudIinSenseGain.Name, nudPiIinSenseGain.Name, nudPiVinSenseGain.Name, nudVinSenseGain.Name, nudVauxSenseGain.Name, nudIinEstimateGain.Name
                    ' regular numeric values based on the documents, no comparison needed.
                    registerItem = ControlDictionary(controlItem.Name)
                    Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                    nud.Minimum = 0
                    ' The range is the full unsigned span of the register's bit length, shown as a
                    ' raw count with no scaling. For example, Length 4 gives Maximum 2^4 - 1 = 15.
                    nud.Maximum = (2 ^ (registerItem.Length) - 1)
                    nud.Increment = 1
                    registerItem = ControlDictionary(controlItem.Name)
                    SetValue(nud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
                ' These controls are not loaded from the device. Instead, UpdateRegisters copies
                ' their values onto the device object.
                Case nudVinSenseR1.Name, nudVinSenseR2.Name, nudVauxSenseR1.Name, nudVauxSenseR2.Name
                    ' needs to be disabled no need to do anything here
                Case nudIinEstimateGain.Name
                    registerItem = ControlDictionary(controlItem.Name)
                    Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)

                    ' Min, Max and Increment come from the register before the value is set, so
                    ' the control's range matches the register's scaled range.
                    nud.Minimum = registerItem.Min
                    nud.Maximum = registerItem.Max
                    nud.Increment = registerItem.Delta

                    If registerItem.Signed Then
                        ' For signed registers, UInt2Int uses the bit length to turn the raw value
                        ' into a signed one before scaling by Delta and Offset.
                        SetValue(nud, UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem), registerItem.Length) * registerItem.Delta + registerItem.Offset)
                    Else
                        SetValue(nud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta + registerItem.Offset)
                    End If

                    Exit Select
                Case Else
                    ' Default path for any numeric control not named above. Its name must map to a
                    ' register in ControlDictionary.
                    registerItem = ControlDictionary(controlItem.Name)                      'Update the numeric updown with the corresponding dictionary entry
                    Dim nud As NumericUpDown = CType(controlItem, NumericUpDown)
                    nud.Minimum = registerItem.Min
                    nud.Maximum = registerItem.Max
                    nud.Increment = registerItem.Delta
                    ' Same scaling as above: raw (sign-converted when Signed) times Delta plus
                    ' Offset.
                    If registerItem.Signed Then
                        SetValue(nud, UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem), registerItem.Length) * registerItem.Delta + registerItem.Offset)
                    Else
                        SetValue(nud, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta + registerItem.Offset)
                    End If
            End Select

        ElseIf ControlType = GetType(ComboBox) Then                                 'If the control item is a combo box -

            ' Setting comboboxes=====================================================
            Select Case controlItem.Name
                Case cboVinSenseType.Name
                    ' The raw PI_MEAS_EN value is used directly as the list index. Gain and
                    ' reading offset are editable only when it is 0.
                    Dim vinMeasEn As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN)
                    cboVinSenseType.SelectedIndex = vinMeasEn
                    If vinMeasEn = 0 Then
                        nudVinSenseGain.Enabled = True
                        nudVinReadingOffset.Enabled = True
                    Else
                        nudVinSenseGain.Enabled = False
                        nudVinReadingOffset.Enabled = False
                    End If

                Case cboVinOVPResponse.Name
                    ' In VB, ^ binds tighter than \, and \ tighter than Mod, so this is (mask \
                    ' 8192) Mod 2, which gives bit 13. For example, mask 24576 gives 24576 \ 8192
                    ' = 3, and 3 Mod 2 = 1.
                    Dim vinShutdown As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_15_0) \ 2 ^ 13 Mod 2
                    Dim vinHiccup As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_15_0) \ 2 ^ 13 Mod 2

                    ' The shutdown bit is checked first. Clear gives index 0. Set with the hiccup
                    ' bit clear gives index 2. Both set gives index 1.
                    If vinShutdown = 0 Then
                        cboVinOVPResponse.SelectedIndex = 0
                    ElseIf vinHiccup = 0 Then
                        cboVinOVPResponse.SelectedIndex = 2
                    Else
                        cboVinOVPResponse.SelectedIndex = 1
                    End If

                Case cboVauxEnabledFor.Name
                    Dim vauxMeasEn As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_MEAS_EN)
                    Dim vauxLoopEn As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.VAUX_LOOP_EN)

                    ' Only four (meas, loop) pairs are valid: (0,0), (1,1), (1,2) and (1,3), which
                    ' map to indexes 0 to 3. Any other pair, such as meas 0 with loop 1, clears
                    ' the selection and flags an error. The source box is enabled only for the
                    ' three pairs where meas is 1.
                    If vauxMeasEn = 0 And vauxLoopEn = 0 Then
                        cboVauxEnabledFor.SelectedIndex = 0
                        cboVauxSource.Enabled = False
                    ElseIf vauxMeasEn = 1 And vauxLoopEn = 1 Then
                        cboVauxEnabledFor.SelectedIndex = 1
                        cboVauxSource.Enabled = True
                    ElseIf vauxMeasEn = 1 And vauxLoopEn = 2 Then
                        cboVauxEnabledFor.SelectedIndex = 2
                        cboVauxSource.Enabled = True
                    ElseIf vauxMeasEn = 1 And vauxLoopEn = 3 Then
                        cboVauxEnabledFor.SelectedIndex = 3
                        cboVauxSource.Enabled = True
                    Else
                        cboVauxEnabledFor.SelectedIndex = -1
                        SetError(cboVauxEnabledFor, "select a valid item")
                        cboVauxSource.Enabled = False
                    End If

                Case cboVauxUVPResponse.Name
                    ' Reads the character at index 7 of the 8-character Int2Bin string of the
                    ' 23..16 mask byte, for both shutdown and hiccup. The three-way decode then
                    ' matches the Vin OVP case.
                    Dim vauxShutdown As Integer = CInt(Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16), GroupBoxIndicator.Extended).Substring(7, 1))
                    Dim vauxHiccup As Integer = CInt(Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16), GroupBoxIndicator.Extended).Substring(7, 1))
                    If vauxShutdown = 0 Then
                        cboVauxUVPResponse.SelectedIndex = 0
                    ElseIf vauxHiccup = 0 Then
                        cboVauxUVPResponse.SelectedIndex = 2
                    Else
                        cboVauxUVPResponse.SelectedIndex = 1
                    End If

                Case cboIinSource.Name
                    Dim iinMeasEn As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_MEAS_EN)
                    Dim iinEstEn As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IIN_EST_EN)
                    Dim piMeasEn As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PI_MEAS_EN)

                    ' Items are rebuilt on every refresh, because the list depends on the selected
                    ' device's part number.
                    cboIinSource.Items.Clear()

                    ' The four listed part numbers get all four sources and show the
                    ' sense-amplifier, offset and PI groups. Any other part gets only Disabled and
                    ' Estimate, with those groups hidden.
                    Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                        Case "XDPE10250", "XDPE10280", "XDPE10250B", "XDPE10280B"
                            ' tahoe supports 3 measurments
                            ' 1- disabled ( pi_meas_en = 0 , iin_meas_en=0, iin_est_en= 0 )
                            ' 2- estimate ( pi_meas_en = 0 , iin_meas_en=0, iin_est_en= 1 )
                            ' 3- current sense amplifier ( pi_meas_en = 0 , iin_meas_en=1, iin_est_en= 0 )
                            ' 4- pi sense (is only supported in tahoe) ( pi_meas_en = 1 , iin_meas_en=1, iin_est_en= 0 )

                            cboIinSource.Items.Add("Disabled")
                            cboIinSource.Items.Add("Estimate")
                            cboIinSource.Items.Add("Current sense Amplifier")
                            cboIinSource.Items.Add("PI sense")


                            ' Exactly one of the three settings groups is enabled, matching the
                            ' decoded source. A combination outside the table clears the
                            ' selection, flags an error and disables all three groups.
                            If iinMeasEn = 0 And piMeasEn = 0 And iinEstEn = 0 Then
                                cboIinSource.SelectedIndex = 0
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            ElseIf iinMeasEn = 0 And piMeasEn = 0 And iinEstEn = 1 Then
                                cboIinSource.SelectedIndex = 1
                                grpIinEstimateSettings.Enabled = True
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            ElseIf iinMeasEn = 1 And piMeasEn = 0 And iinEstEn = 0 Then
                                cboIinSource.SelectedIndex = 2
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = True
                                grpPIMeasurementMethod.Enabled = False
                            ElseIf iinMeasEn = 1 And piMeasEn = 1 And iinEstEn = 0 Then
                                cboIinSource.SelectedIndex = 3
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = True
                            Else
                                cboIinSource.SelectedIndex = -1
                                SetError(cboIinSource, "select a valid item")
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            End If
                            ' Making the changes for tahoe here =====
                            grpCurrentSenseAmplifier.Visible = True
                            pnlIinOffset.Visible = True
                            grpPIMeasurementMethod.Visible = True

                        Case Else
                            cboIinSource.Items.Add("Disabled")
                            cboIinSource.Items.Add("Estimate")

                            If iinMeasEn = 0 And piMeasEn = 0 And iinEstEn = 0 Then
                                cboIinSource.SelectedIndex = 0
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            ElseIf iinMeasEn = 0 And piMeasEn = 0 And iinEstEn = 1 Then
                                ' This branch enables only the estimate group and does not set the
                                ' other two. They are hidden a few lines below regardless.
                                cboIinSource.SelectedIndex = 1
                                grpIinEstimateSettings.Enabled = True
                            Else
                                cboIinSource.SelectedIndex = -1
                                SetError(cboIinSource, "select a valid item")
                                grpIinEstimateSettings.Enabled = False
                                grpCurrentSenseAmplifier.Enabled = False
                                grpPIMeasurementMethod.Enabled = False
                            End If
                            ' Making the changes for tahoe here =====
                            grpCurrentSenseAmplifier.Visible = False
                            pnlIinOffset.Visible = False
                            grpPIMeasurementMethod.Visible = False
                    End Select

                Case cboPinProtectionResponse.Name
                    ' Same decode as Vaux UVP, but it reads the character at index 3 of the
                    ' 8-character string of the same two mask registers.
                    Dim pinShutdown As Integer = CInt(Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.SHUTDOWN_MASK_23_16), GroupBoxIndicator.Extended).Substring(3, 1))
                    Dim pinHiccup As Integer = CInt(Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.HICCUP_SHUTDOWN_MASK_23_16), GroupBoxIndicator.Extended).Substring(3, 1))

                    If pinShutdown = 0 Then
                        cboPinProtectionResponse.SelectedIndex = 0
                    ElseIf pinHiccup = 0 Then
                        cboPinProtectionResponse.SelectedIndex = 2
                    Else
                        cboPinProtectionResponse.SelectedIndex = 1
                    End If

                Case Else
                    registerItem = ControlDictionary(controlItem.Name)                      'Else update the combo box with the corresponding dictionary entry
                    Dim cbo As ComboBox = CType(controlItem, ComboBox)
                    Try
                        ' The raw register value becomes the index. A value beyond the item count
                        ' makes SelectedIndex throw ArgumentOutOfRangeException, which is caught
                        ' here, so the box is cleared and flagged.
                        cbo.SelectedIndex = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)
                    Catch ex As Exception
                        cbo.SelectedIndex = -1
                        SetError(cbo, "Select a valid item")
                    End Try
            End Select

        ElseIf ControlType = GetType(TextBox) Then                                  'If the control item is a text box -

        End If

        ' Runs at the end of every call for any control type, so every refresh leaves this caption
        ' on the button.
        btnWrite.Text = "Write to device"
    End Sub

    ''' <summary>
    ''' R1/R2 values are stored on the device object before the controls are walked, so they are
    ''' already current while the overload runs.
    ''' </summary>
    Private Sub UpdateRegisters()                           'Updates register values from the form
        Dim registerItem As RegisterClass
        Dim returnValue As Integer

        Dim registerList As New List(Of RegisterClass)      'Make a list of registers to be sent

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR1 = Convert.ToSingle(nudVinSenseR1.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VinSenseR2 = Convert.ToSingle(nudVinSenseR2.Value)        'Update register values from R1, R2 textboxes
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR1 = Convert.ToSingle(nudVauxSenseR1.Value)    'Update register values from R1, R2 textboxes
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).VauxSenseR2 = Convert.ToSingle(nudVauxSenseR2.Value)    'Update register values from R1, R2 textboxes

        ' Only the direct children of each tab page are passed here. Any descent into nested
        ' containers is left to the overload, which adds to the shared registerList.
        For Each tabPageItem As TabPage In tbcTopLevel.TabPages
            For Each childControl As Control In tabPageItem.Controls
                UpdateRegisters(childControl, registerList)
            Next childControl
        Next tabPageItem

        ' All gathered registers go out in one call. The result is 0 for success and -1 for a USB
        ' problem. Any other value is reported as an I2C bus interruption.
        returnValue = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)
        If returnValue = 0 Then
            ' An empty string clears any error left on the Write button by an earlier attempt.
            errWriteButton.SetError(btnWrite, "")
        ElseIf returnValue = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

End Class
