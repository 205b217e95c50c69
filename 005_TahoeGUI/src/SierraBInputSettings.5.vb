' Copies the input settings shown on this form into register values for the device at
' SelectedGroupIndex and SelectedDeviceIndex, and records which registers were touched.
' UpdateRegisters starts at a container control and recurses through tab pages, group boxes and
' panels, so one call on the top container reaches every nested input. Each input control is
' written with UpdateRegisterValue, and its register is appended to the shared commandList, which
' the caller then holds as the registers to read or send. Plain controls map through
' ControlDictionary by control name. Named special cases derive several registers from one
' selection, or change single bits of masks read back with GetRegisterValue.
Partial Public Class SierraBInputSettings
    Inherits System.Windows.Forms.Form

#Region "Functions"

    ''' <summary>
    ''' Handles one control and, for containers, every descendant. Types are matched by exact
    ''' GetType, so a control whose class merely derives from Panel, GroupBox, TabControl or an
    ''' input type matches none of the cases and is skipped along with its children. The same
    ''' commandList is passed to every recursive call and only grows; it is never cleared here, and
    ''' it can hold the same register more than once when several controls or branches touch it.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' An exception, such as a failed lookup or conversion, ends processing of the current
        ' control and is caught without being reported. Registers already written and appended
        ' stay as they are, and because each recursive call has its own Try, the parent loop goes
        ' on with the next sibling.
        Try
            Dim registerItem As RegisterClass
            Dim chkItem As CheckBox
            Dim cboItem As ComboBox
            Dim nudItem As NumericUpDown
            Dim convertValue As Integer

            Select Case controlItem.GetType()
                Case GetType(TabControl)
                    Dim tabItem As TabControl = controlItem
                    Dim pageItem As TabPage
                    Dim subControlItem As Control

                    ' Every page is walked, not only the selected one, so settings on tabs that
                    ' are not showing are written too.
                    For Each pageItem In tabItem.TabPages
                        For Each subControlItem In pageItem.Controls
                            UpdateRegisters(subControlItem, commandList)
                        Next
                    Next
                Case GetType(GroupBox)
                    Dim groupItem As GroupBox = controlItem
                    Dim subControlItem As Control

                    ' Recurses with the same commandList, so registers from nested controls
                    ' accumulate in one list, in the order the Controls collection yields them.
                    For Each subControlItem In groupItem.Controls
                        UpdateRegisters(subControlItem, commandList)
                    Next

                Case GetType(Panel)
                    Dim groupItem As Panel = controlItem
                    Dim subControlItem As Control

                    For Each subControlItem In groupItem.Controls
                        UpdateRegisters(subControlItem, commandList)
                    Next

                ' Buttons and picture boxes carry no settings and are left alone; TextBox and any
                ' type not listed here also write nothing.
                Case GetType(Button), GetType(PictureBox)

                Case GetType(CheckBox)
                    'Put the command into the list so we can read it.
                    Dim tempName As String = controlItem.Name
                    ' Check box names must be keys in ControlDictionary. The register is appended
                    ' first, and then Checked is written as the integer Bln2Int returns for it.
                    registerItem = ControlDictionary(controlItem.Name)
                    commandList.Add(registerItem)

                    'Now actually update the value.
                    chkItem = controlItem
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Bln2Int(chkItem.Checked))

                Case GetType(NumericUpDown)
                    Dim nudName As String = controlItem.Name
                    ' Number boxes fall into four groups: sense resistors that write nothing, the
                    ' power-in gain written to a fixed register, gains written as their rounded
                    ' raw value, and everything else scaled by the register's Offset and Delta.
                    Select Case nudName
                        ' These four values add nothing to commandList, so changing them never
                        ' reaches a register from here.
                        Case nudVinSenseR1.Name, nudVinSenseR2.Name, nudVauxSenseR1.Name, nudVauxSenseR2.Name
                            'Not tied to firmware settings, intentionally dont do anything.
                        Case nudPwrinSenseGain.Name
                            ' Written straight to PIN_PWL_SLOPE rather than through
                            ' ControlDictionary, with no offset or delta scaling. CInt on a
                            ' Decimal rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_PWL_SLOPE, CInt(nudPwrinSenseGain.Value))
                            commandList.Add(SierraB.PIN_PWL_SLOPE)
                        ' These gains use their ControlDictionary register but skip the
                        ' Offset/Delta scaling of the Case Else branch, so the number shown is the
                        ' code written, after CInt rounding.
                        Case nudVinSenseGain.Name, nudIinSenseGain.Name, nudPiIinSenseGain.Name, nudPiVinSenseGain.Name, nudVinSenseGain.Name, nudVauxSenseGain.Name, nudIinEstimateGain.Name
                            registerItem = ControlDictionary(controlItem.Name)
                            nudItem = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, CInt(nudItem.Value))
                            commandList.Add(registerItem)
                        Case Else
                            ' Visible is not checked here, because it reads False whenever any
                            ' parent is hidden, such as an unselected tab page or a form not yet
                            ' shown.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                'Put the command into the list so we can read it.
                                registerItem = ControlDictionary(controlItem.Name)
                                commandList.Add(registerItem)

                                'Now actually update the value.
                                nudItem = controlItem
                                ' Converts the displayed value to a register code as (value -
                                ' Offset) / Delta, rounded by CInt. Example: a value of 1.5 with
                                ' Offset 0.5 and Delta 0.25 gives (1.5 - 0.5) / 0.25 = 4. A value
                                ' of 0 with Offset 1 and Delta 0.5 gives -2, which takes the
                                ' negative branch below.
                                convertValue = CInt((CSng(nudItem.Value) - registerItem.Offset) / registerItem.Delta)
                                ' Negative codes are passed through Int2UInt together with the
                                ' register's Length before being written; zero and positive codes
                                ' are written unchanged.
                                If convertValue < 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, _
                                                    Int2UInt(convertValue, registerItem.Length))
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, _
                                                   convertValue)
                                End If
                            End If
                    End Select

                ' Combo boxes are matched by control name. Most of the named ones derive several
                ' registers from SelectedIndex; only the final Else uses ControlDictionary and
                ' writes the index directly.
                Case GetType(ComboBox)
                    Dim cboName As String = controlItem.Name
                    If cboName = cboPiCalTime.Name Then
                        ' Maps the index to a PI_CAL_TIME_SEL / PIP_CAL_BYPASS pair: 0 gives 0/1,
                        ' 1 gives 0/0, 2 gives 1/0 and 3 gives 2/0. Any other index, including -1
                        ' for no selection, gives 3/0.
                        If cboPiCalTime.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_CAL_TIME_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_CAL_BYPASS, 1)
                        ElseIf cboPiCalTime.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_CAL_TIME_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_CAL_BYPASS, 0)
                        ElseIf cboPiCalTime.SelectedIndex = 2 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_CAL_TIME_SEL, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_CAL_BYPASS, 0)
                        ElseIf cboPiCalTime.SelectedIndex = 3 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_CAL_TIME_SEL, 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_CAL_BYPASS, 0)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_CAL_TIME_SEL, 3)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_CAL_BYPASS, 0)
                        End If
                        ' Both registers are appended for every index, since every branch above
                        ' writes both.
                        commandList.Add(SierraB.PI_CAL_TIME_SEL)
                        commandList.Add(SierraB.PIP_CAL_BYPASS)
                    ElseIf cboName = cboVauxSource.Name Then
                        registerItem = ControlDictionary(controlItem.Name)
                        cboItem = controlItem
                        ' Index 0 writes 0 and index 1 writes 1 to the mapped register. Any other
                        ' index, including -1, writes 3 and also sets BTSEN_TEMP_SOURCE_TYPE to 1
                        ' and BTSEN_MEAS_EN to 0; those two are appended only in that case.
                        If cboVauxSource.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, 0)
                        ElseIf cboVauxSource.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, 1)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, 3)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_TEMP_SOURCE_TYPE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_MEAS_EN, 0)
                            commandList.Add(SierraB.BTSEN_TEMP_SOURCE_TYPE)
                            commandList.Add(SierraB.BTSEN_MEAS_EN)
                        End If
                        commandList.Add(registerItem)
                    ElseIf cboName = cboVinSenseType.Name Then
                        'Not tied to firmware settings.
                    ElseIf cboName = cboVinOVPResponse.Name Then
                        ' Both masks are read before writing, so only bit 13 (&H2000) changes and
                        ' every other bit keeps its stored value.
                        Dim NonHiccupShutdownMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0)
                        Dim HiccupShutdownMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_15_0)

                        ' Index 0 clears bit 13 in both masks, 1 sets it in both, and 2 sets it
                        ' only in the non-hiccup mask while clearing it in the hiccup mask.
                        ' Example: &H2401 And &HDFFF gives &H0401. Other indices write nothing,
                        ' yet both masks are still appended below.
                        If cboVinOVPResponse.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0, NonHiccupShutdownMask And &HDFFF)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_15_0, HiccupShutdownMask And &HDFFF)
                        ElseIf cboVinOVPResponse.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0, NonHiccupShutdownMask Or &H2000)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_15_0, HiccupShutdownMask Or &H2000)
                        ElseIf cboVinOVPResponse.SelectedIndex = 2 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_15_0, NonHiccupShutdownMask Or &H2000)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_15_0, HiccupShutdownMask And &HDFFF)
                        End If
                        commandList.Add(SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                    ElseIf cboName = cboVauxEnabledFor.Name Then
                        ' Index 0 zeros VAUX_MEAS_EN, VAUX_LOOP_EN and TS_VAUX_SRC_SEL. Indices 1
                        ' to 3 enable measurement and write the index itself to VAUX_LOOP_EN,
                        ' leaving TS_VAUX_SRC_SEL as stored and unlisted. With -1 nothing is
                        ' written, but the two enable registers are still appended.
                        Select Case cboVauxEnabledFor.SelectedIndex
                            Case 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VAUX_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VAUX_LOOP_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TS_VAUX_SRC_SEL, 0)
                                commandList.Add(SierraB.TS_VAUX_SRC_SEL)
                            Case 1 To 3
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VAUX_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VAUX_LOOP_EN, cboVauxEnabledFor.SelectedIndex)
                        End Select
                        commandList.Add(SierraB.VAUX_MEAS_EN)
                        commandList.Add(SierraB.VAUX_LOOP_EN)
                    ElseIf cboName = cboVauxUVPResponse.Name Then
                        ' Same read-modify-write as the input OVP response, applied to bit 0 of
                        ' these masks: &HFE clears it, &H1 sets it, and index 2 sets it only in
                        ' the non-hiccup mask.
                        Dim NonHiccupShutdownMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16)
                        Dim HiccupShutdownMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16)

                        If cboVauxUVPResponse.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16, NonHiccupShutdownMask And &HFE)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16, HiccupShutdownMask And &HFE)
                        ElseIf cboVauxUVPResponse.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16, NonHiccupShutdownMask Or &H1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16, HiccupShutdownMask Or &H1)
                        ElseIf cboVauxUVPResponse.SelectedIndex = 2 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16, NonHiccupShutdownMask Or &H1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16, HiccupShutdownMask And &HFE)
                        End If
                        commandList.Add(SierraB.SHUTDOWN_MASK_23_16)
                        commandList.Add(SierraB.HICCUP_SHUTDOWN_MASK_23_16)
                    ElseIf cboName = cboIinSource.Name Then
                        ' SVI2_ENABLE_CFG is read before anything in this branch is written; it
                        ' feeds the PSYS_2P0_SRC_SEL override further down.
                        Dim VrCount As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SVI2_ENABLE_CFG)
                        ' The device's PartNumber decides what the list means. The two listed part
                        ' numbers use two entries, and every other part uses six.
                        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                            Case "XDPE12283B", "XDPE12283C"
                                ' Index 0 turns estimation on and writes 0 to the measure enables
                                ' and both source selects. Index 1 turns measurement on, sets
                                ' PSYS_2P0_SRC_SEL to 3 and also changes the BTSEN pair. Any other
                                ' index writes nothing here.
                                Select Case cboIinSource.SelectedIndex
                                    Case 0 'Isys
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 0)                                   'If SRC_SEL =0, Then Use PL1 ADC value for Iout. 
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 0)                                    'If IIN_MEAS_EN =0, Then no Isys measurement for standby or turbo mode.
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 0)                                    'If PSYS_ENABLE =0, Then disable PSys measure for standby or turbo mode.
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 0) 	                        'If SRC_SEL =0, Then Receive P1 ADC value for Power measurement
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)                                     'If PI_MEAS_EN =0, Then no Pin measurement
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 1)                                     'If IIN_EST_EN = 1, Then enable iin estimation
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                    Case 1 'Iin
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 1)                                   'If SRC_SEL =0, Then Use PL1 ADC value for Iout. 
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 1)                                    'If IIN_MEAS_EN =0, Then no Isys measurement for standby or turbo mode.
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 1)                                    'If PSYS_ENABLE =0, Then disable PSys measure for standby or turbo mode.
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 3) 	                        'If SRC_SEL =0, Then Receive P1 ADC value for Power measurement
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)                                     'If PI_MEAS_EN =0, Then no Pin measurement
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 0)                                     'If IIN_EST_EN = 1, Then enable iin estimation
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_TEMP_SOURCE_TYPE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_MEAS_EN, 0)
                                        commandList.Add(SierraB.BTSEN_TEMP_SOURCE_TYPE)
                                        commandList.Add(SierraB.BTSEN_MEAS_EN)
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                    Case Else

                                End Select
                            Case Else
                                ' Indices 0 to 5 each write the four enable flags and both source
                                ' selects. Only index 3 sets PI_MEAS_EN, only index 1 sets
                                ' ISYS_SRC_SEL, and PSYS_2P0_SRC_SEL takes 0, 3, 3, 3, 2, 1 for
                                ' indices 0 to 5. Index 1 alone also changes the BTSEN pair.
                                Select Case cboIinSource.SelectedIndex
                                    Case 0 'No Load
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 0)
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                    Case 1 'Iout Avg
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 3)
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_TEMP_SOURCE_TYPE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BTSEN_MEAS_EN, 0)
                                        commandList.Add(SierraB.BTSEN_TEMP_SOURCE_TYPE)
                                        commandList.Add(SierraB.BTSEN_MEAS_EN)
                                    Case 2 'Iin Avg
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 3)
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                    Case 3 'Iin Avg w/ sense select
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 3)
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                    Case 4 'Iin Pk w/ sense select
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 2)
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                    Case 5 'Pin
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ISYS_SRC_SEL, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 1)
                                        commandList.Add(SierraB.ISYS_SRC_SEL)
                                        commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                                    ' Any other index, including -1, clears the four flags and
                                    ' leaves both source selects as stored.
                                    Case Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PI_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_MEAS_EN, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_ENABLE, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IIN_EST_EN, 0)
                                End Select
                        End Select
                        ' These four are appended whatever the part or index, even when the branch
                        ' above wrote nothing to them.
                        commandList.Add(SierraB.PI_MEAS_EN)
                        commandList.Add(SierraB.IIN_MEAS_EN)
                        commandList.Add(SierraB.PSYS_ENABLE)
                        commandList.Add(SierraB.IIN_EST_EN)

                        ' Int2Bin renders the register as a 16-character string, and its first two
                        ' characters are compared with "01".
                        Dim LP0_SPARE_CFG5 As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                               SierraB.LP0_SPARE_CFG5), 16)
                        ' Runs after the selection branches, so it overrides them: when VrCount is
                        ' 1 or the string starts with "01", PSYS_2P0_SRC_SEL is forced to 3. For
                        ' example, index 4 on a part not listed above writes 2 first and ends at
                        ' 3. Moving this before the Select would let the selection undo it.
                        If (VrCount = 1 Or LP0_SPARE_CFG5.Substring(0, 2) = "01") Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PSYS_2P0_SRC_SEL, 3)
                            commandList.Add(SierraB.PSYS_2P0_SRC_SEL)
                        End If

                        Dim pm_lp_override_15_0 As Integer = 0
                        Dim pm_lp_override_15_0_String As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                                           SierraB.PM_LP_OVERRIDE_15_0), 16)
                        ' The bit string is edited through a StringBuilder, so one character can
                        ' be replaced and the result converted back with Bin2Int.
                        Dim sbPM_LP_OVERRIDE_15_0 As New System.Text.StringBuilder(pm_lp_override_15_0_String)

                        ' Skipped when nothing is selected, because SelectedItem is Nothing then
                        ' and ToString would fail. PIP_RMUX_CAL_EN and PM_LP_OVERRIDE_15_0 are
                        ' appended only inside this guard.
                        If cboIinSource.SelectedIndex >= 0 Then
                            ' Matches on the item's text rather than its index, so renaming the
                            ' entry changes which branch runs. The PI sense entry sets
                            ' PIP_RMUX_CAL_EN to 1 and character 10 of the override string to "1".
                            ' Every other entry writes 0 to both.
                            If cboIinSource.SelectedItem.ToString() = "PI sense (Isys)" Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_RMUX_CAL_EN, 1)
                                ' Only the character at index 10 is replaced; the other 15 keep
                                ' the values read from PM_LP_OVERRIDE_15_0.
                                For i As Integer = 0 To pm_lp_override_15_0_String.Length - 1
                                    If i = 10 Then
                                        sbPM_LP_OVERRIDE_15_0(i) = "1"c
                                    End If
                                Next
                                pm_lp_override_15_0_String = sbPM_LP_OVERRIDE_15_0.ToString()
                                pm_lp_override_15_0 = Bin2Int(pm_lp_override_15_0_String, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                    SierraB.PM_LP_OVERRIDE_15_0, pm_lp_override_15_0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIP_RMUX_CAL_EN, 0)
                                ' Mirror of the branch above: character 10 becomes "0", so the
                                ' remaining bits of the override register are written back as they
                                ' were read.
                                For i As Integer = 0 To pm_lp_override_15_0_String.Length - 1
                                    If i = 10 Then
                                        sbPM_LP_OVERRIDE_15_0(i) = "0"c
                                    End If
                                Next
                                pm_lp_override_15_0_String = sbPM_LP_OVERRIDE_15_0.ToString()
                                pm_lp_override_15_0 = Bin2Int(pm_lp_override_15_0_String, False)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                    SierraB.PM_LP_OVERRIDE_15_0, pm_lp_override_15_0)
                            End If
                            commandList.Add(SierraB.PIP_RMUX_CAL_EN)
                            commandList.Add(SierraB.PM_LP_OVERRIDE_15_0)
                        End If
                    ElseIf cboName = cboPinProtectionResponse.Name Then
                        ' Same read-modify-write on bit 4 (&H10) of these masks: index 0 clears it
                        ' in both with &HEF, 1 sets it in both, and 2 sets it only in the
                        ' non-hiccup mask. Example: a mask of &H11 becomes &H01 with index 0 and
                        ' stays &H11 with index 1.
                        Dim SHUTDOWN_MASK_23_16 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16)
                        Dim HICCUP_SHUTDOWN_MASK_23_16 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16)

                        Select Case cboPinProtectionResponse.SelectedIndex
                            Case 0 'none
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16, SHUTDOWN_MASK_23_16 And &HEF)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16, HICCUP_SHUTDOWN_MASK_23_16 And &HEF)
                            Case 1 'sdr
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16, SHUTDOWN_MASK_23_16 Or &H10)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16, HICCUP_SHUTDOWN_MASK_23_16 Or &H10)
                            Case 2 'sdr
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SHUTDOWN_MASK_23_16, SHUTDOWN_MASK_23_16 Or &H10)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.HICCUP_SHUTDOWN_MASK_23_16, HICCUP_SHUTDOWN_MASK_23_16 And &HEF)
                        End Select
                        commandList.Add(SierraB.SHUTDOWN_MASK_23_16)
                        commandList.Add(SierraB.HICCUP_SHUTDOWN_MASK_23_16)
                    Else
                        'Put the command into the list so we can read it.
                        registerItem = ControlDictionary(controlItem.Name)
                        ' Any other combo box maps through ControlDictionary and writes
                        ' SelectedIndex directly as the register code. The item order must
                        ' therefore match the code values, and a box with no selection writes -1.
                        commandList.Add(registerItem)

                        'Now actually update the value.
                        cboItem = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, cboItem.SelectedIndex)
                    End If

                ' Text boxes are matched but write nothing and add nothing to commandList.
                Case GetType(TextBox)
                    Select Case controlItem.Name
                        Case Else

                    End Select
            End Select
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
