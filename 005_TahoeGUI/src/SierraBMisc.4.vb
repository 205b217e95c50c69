' Copies the cached register values of the selected group and device into the form's controls, and
' writes the form's values back to the device. RefreshForm walks tab pages, group boxes and panels
' recursively. It turns each register, or pair of flag registers, into a check state, a scaled
' number, a combo index or a hex text, and marks combinations it cannot show through SetError.
' UpdateRegisters may first write a new base address and move the stored I2C address. It then
' collects a register list from every control, writes that list, reads it back and reports the
' result on the write button. Both routines depend on SelectedGroupIndex, SelectedDeviceIndex and
' ControlDictionary being set before they run. Option Strict Off allows the implicit
' string-to-integer conversion used for the NVM address.
Option Strict Off

Partial Public Class SierraBMisc
    Inherits System.Windows.Forms.Form

    '2S: True when shutdown threshold mask previous value is updated

    Private Sub RefreshForm(ByRef controlItem As Control)

        'Set the controlItem based on its type
        Dim currentRegister As RegisterClass


        ' LoopMode is read once on every call, whatever the control type. Only the Loop B phase 1
        ' and phase 2 combo boxes use it, to choose which channel's force bits they show.
        Dim LoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LOOP_MODE)

        ' The type tests compare exact runtime types with Is. A control whose class derives from
        ' one of these seven types matches no branch and is left untouched.
        If (controlItem.GetType() Is GetType(System.Windows.Forms.TabControl)) Then

            Dim tbcObject As TabControl = DirectCast(controlItem, TabControl)
            ' Every tab page is visited, not only the selected one, so hidden pages are refreshed
            ' too. Only enabled children recurse, so a disabled control keeps what it last showed
            ' until it is enabled and the form is refreshed again.
            For Each tabPage As TabPage In tbcObject.TabPages
                For Each item As Control In tabPage.Controls
                    If (item.Enabled) Then
                        RefreshForm(item)
                    End If
                Next
            Next
        ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.GroupBox)) Then

            ' GroupBox and Panel children are handled the same way as tab page children, so
            ' controls can be nested to any depth inside these three container types.
            Dim gbObject As GroupBox = DirectCast(controlItem, GroupBox)
            For Each item As Control In gbObject.Controls
                If (item.Enabled) Then
                    RefreshForm(item)
                End If
            Next
        ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.Panel)) Then

            Dim gbObject As Panel = DirectCast(controlItem, Panel)
            For Each item As Control In gbObject.Controls
                If (item.Enabled) Then
                    RefreshForm(item)
                End If
            Next

        ElseIf (controlItem.GetType Is GetType(CheckBox)) Then

            ' The CheckBox and NumericUpDown branches index ControlDictionary without a
            ' ContainsKey test, so every enabled control of these types that the walk reaches
            ' needs an entry under its Name.
            currentRegister = ControlDictionary(controlItem.Name)
            Dim checkObject As CheckBox = DirectCast(controlItem, CheckBox)

            Select Case controlItem.Name

                ' For these two boxes the check mark is the inverse of the register. A raw value
                ' that Int2Bln reads as true leaves the box clear, and one it reads as false
                ' checks it.
                Case chkLoopAUseDoubleDriver.Name, chkLoopBUseDoubleDriver.Name
                    'For bReadOnlyMode Checkboxes
                    checkObject.Checked = Not Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))

                Case Else
                    checkObject.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister))

            End Select

        ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.NumericUpDown)) Then

            currentRegister = ControlDictionary(controlItem.Name)
            Dim numObject As NumericUpDown = DirectCast(controlItem, NumericUpDown)

            ' Range and step come from the register description before the value is set, so the
            ' scaled value is applied against this register's limits and not those left from
            ' design time.
            numObject.Minimum = currentRegister.Min
            numObject.Maximum = currentRegister.Max
            numObject.Increment = currentRegister.Delta

            If currentRegister.Signed Then
                'toggle numeric up down value based on data type being signed 
                SetValue(numObject, 1 * UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister), currentRegister.Length) * currentRegister.Delta + currentRegister.Offset)

            Else
                ' The shown value is raw times Delta plus Offset; for example, raw 20 with Delta
                ' 0.5 and Offset 1 displays 11. The signed branch above does the same after
                ' passing the raw value through UInt2Int with the register's Length, and its
                ' factor of 1 changes nothing.
                SetValue(numObject, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister) * currentRegister.Delta + currentRegister.Offset)

            End If

        ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.ComboBox)) Then

            Dim comboObject As ComboBox = DirectCast(controlItem, ComboBox)
            Dim index As Integer

            Select Case controlItem.Name

                Case cboBaseAddress.Name
                    Dim baseAddress As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SADDR_BASE)
                    ' These eight values and their order must match the items of cboBaseAddress
                    ' and the same table in UpdateRegisters, because a position here is used as an
                    ' item index. For example, SADDR_BASE 56 is at position 2, so item 2 is
                    ' selected and PopulateAddress receives 2.
                    Dim numerical_value() As Integer = {24, 25, 56, 57, 88, 89, 120, 121}
                    Dim err As String = ""
                    Try
                        ' Array.IndexOf returns -1 for a value not in the table without throwing,
                        ' so such a value leaves the box blank with an empty error text. The Catch
                        ' covers exceptions from setting the index or from PopulateAddress.
                        index = Array.IndexOf(numerical_value, baseAddress)
                        cboBaseAddress.SelectedIndex = index
                        PopulateAddress(index)
                    Catch ex As Exception
                        Me.cboBaseAddress.SelectedIndex = -1
                        err = "Select a valid item"
                    End Try
                    SetError(comboObject, err)

                Case Me.cboLoopAOpenLoopBehavior.Name

                    Dim LP0_FORCE_DUTY_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_FORCE_DUTY_EN)
                    Dim LP0_PWM_FORCE_SOURCE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PWM_FORCE_SOURCE)
                    Dim err As String = ""
                    ' Two flag registers select one of three items: both 0 gives item 0, source 1
                    ' alone gives item 1, and duty enable 1 alone gives item 2. Both set, or any
                    ' value other than 0 or 1, has no item and is reported as invalid.
                    If (LP0_FORCE_DUTY_EN = 0 And LP0_PWM_FORCE_SOURCE = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (LP0_FORCE_DUTY_EN = 0 And LP0_PWM_FORCE_SOURCE = 1) Then
                        comboObject.SelectedIndex = 1
                    ElseIf (LP0_FORCE_DUTY_EN = 1 And LP0_PWM_FORCE_SOURCE = 0) Then
                        comboObject.SelectedIndex = 2
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh1.Name

                    Dim CH1_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_PWM_FORCE_HI_BIF)
                    Dim CH1_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH1_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    ' Each phase box maps a pair of high and low force bits: both 0 is item 0 and
                    ' both 1 is item 1. A mixed pair, such as high 1 with low 0, has no item, so
                    ' the box is cleared and marked. Channels 2 to 8 below repeat this pattern.
                    If (CH1_PWM_FORCE_HI_BIF = 0 And CH1_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH1_PWM_FORCE_HI_BIF = 1 And CH1_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh2.Name

                    Dim CH2_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_PWM_FORCE_HI_BIF)
                    Dim CH2_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH2_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH2_PWM_FORCE_HI_BIF = 0 And CH2_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH2_PWM_FORCE_HI_BIF = 1 And CH2_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh3.Name

                    Dim CH3_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_PWM_FORCE_HI_BIF)
                    Dim CH3_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH3_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH3_PWM_FORCE_HI_BIF = 0 And CH3_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH3_PWM_FORCE_HI_BIF = 1 And CH3_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh4.Name

                    Dim CH4_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_PWM_FORCE_HI_BIF)
                    Dim CH4_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH4_PWM_FORCE_HI_BIF = 0 And CH4_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH4_PWM_FORCE_HI_BIF = 1 And CH4_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh5.Name

                    Dim CH5_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_PWM_FORCE_HI_BIF)
                    Dim CH5_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH5_PWM_FORCE_HI_BIF = 0 And CH5_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH5_PWM_FORCE_HI_BIF = 1 And CH5_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh6.Name

                    Dim CH6_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_PWM_FORCE_HI_BIF)
                    Dim CH6_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH6_PWM_FORCE_HI_BIF = 0 And CH6_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH6_PWM_FORCE_HI_BIF = 1 And CH6_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh7.Name

                    Dim CH7_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_PWM_FORCE_HI_BIF)
                    Dim CH7_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH7_PWM_FORCE_HI_BIF = 0 And CH7_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH7_PWM_FORCE_HI_BIF = 1 And CH7_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case cboLoopAOpenLoopPh8.Name

                    Dim CH8_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_PWM_FORCE_HI_BIF)
                    Dim CH8_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH8_PWM_FORCE_HI_BIF = 0 And CH8_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH8_PWM_FORCE_HI_BIF = 1 And CH8_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case Me.cboLoopBOpenLoopBehavior.Name
                    Dim LP1_FORCE_DUTY_EN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_FORCE_DUTY_EN)
                    Dim LP1_PWM_FORCE_SOURCE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_PWM_FORCE_SOURCE)
                    Dim err As String = ""
                    If (LP1_FORCE_DUTY_EN = 0 And LP1_PWM_FORCE_SOURCE = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (LP1_FORCE_DUTY_EN = 0 And LP1_PWM_FORCE_SOURCE = 1) Then
                        comboObject.SelectedIndex = 1
                    ElseIf (LP1_FORCE_DUTY_EN = 1 And LP1_PWM_FORCE_SOURCE = 0) Then
                        comboObject.SelectedIndex = 2
                    Else
                        ' Unlike the Loop A box, an unmatched pair clears the selection and sets
                        ' the message only while the box is enabled. Otherwise the previous
                        ' selection stays and an empty error text is passed.
                        If comboObject.Enabled Then
                            comboObject.SelectedIndex = -1
                            err = "Select a valid item"
                        End If
                    End If
                    SetError(comboObject, err)

                Case cboLoopBOpenLoopPh1.Name

                    ' All four channel registers are read before the mode test, although the
                    ' branch taken uses only one pair.
                    Dim CH5_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_PWM_FORCE_HI_BIF)
                    Dim CH5_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_PWM_FORCE_LO_BIF)
                    Dim CH8_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_PWM_FORCE_HI_BIF)
                    Dim CH8_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH8_PWM_FORCE_LO_BIF)
                    Dim err As String = ""

                    'Phase 1 is linked with CH5 in 6-phase mode, otherwise with CH8
                    If (LoopMode = 7 Or LoopMode = 3) Then         'only for 6-phase 
                        ' With LoopMode 3 or 7 the CH5 pair decides the selection, while any other
                        ' mode, for example 1, uses the CH8 pair below. The same box can therefore
                        ' show a different item after the loop mode changes, even when no force
                        ' bit has changed.
                        If (CH5_PWM_FORCE_HI_BIF = 0 And CH5_PWM_FORCE_LO_BIF = 0) Then
                            comboObject.SelectedIndex = 0
                        ElseIf (CH5_PWM_FORCE_HI_BIF = 1 And CH5_PWM_FORCE_LO_BIF = 1) Then
                            comboObject.SelectedIndex = 1
                        Else
                            comboObject.SelectedIndex = -1
                            err = "Select a valid item"
                        End If
                    Else
                        If (CH8_PWM_FORCE_HI_BIF = 0 And CH8_PWM_FORCE_LO_BIF = 0) Then
                            comboObject.SelectedIndex = 0
                        ElseIf (CH8_PWM_FORCE_HI_BIF = 1 And CH8_PWM_FORCE_LO_BIF = 1) Then
                            comboObject.SelectedIndex = 1
                        Else
                            comboObject.SelectedIndex = -1
                            err = "Select a valid item"
                        End If
                    End If

                    SetError(comboObject, err)

                Case cboLoopBOpenLoopPh2.Name

                    ' In mode 3 or 7 this box reads the CH4 pair, the same pair
                    ' cboLoopAOpenLoopPh4 shows, so the two boxes then always agree.
                    Dim CH4_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_PWM_FORCE_HI_BIF)
                    Dim CH4_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH4_PWM_FORCE_LO_BIF)
                    Dim CH7_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_PWM_FORCE_HI_BIF)
                    Dim CH7_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH7_PWM_FORCE_LO_BIF)
                    Dim err As String = ""

                    'Phase 2 is linked with CH4 in 6-phase mode, otherwise with CH7
                    If (LoopMode = 7 Or LoopMode = 3) Then         'only for 6-phase 
                        If (CH4_PWM_FORCE_HI_BIF = 0 And CH4_PWM_FORCE_LO_BIF = 0) Then
                            comboObject.SelectedIndex = 0
                        ElseIf (CH4_PWM_FORCE_HI_BIF = 1 And CH4_PWM_FORCE_LO_BIF = 1) Then
                            comboObject.SelectedIndex = 1
                        Else
                            comboObject.SelectedIndex = -1
                            err = "Select a valid item"
                        End If
                    Else
                        If (CH7_PWM_FORCE_HI_BIF = 0 And CH7_PWM_FORCE_LO_BIF = 0) Then
                            comboObject.SelectedIndex = 0
                        ElseIf (CH7_PWM_FORCE_HI_BIF = 1 And CH7_PWM_FORCE_LO_BIF = 1) Then
                            comboObject.SelectedIndex = 1
                        Else
                            comboObject.SelectedIndex = -1
                            err = "Select a valid item"
                        End If
                    End If

                    SetError(comboObject, err)

                Case Me.cboLoopBOpenLoopPh3.Name

                    ' Loop B phase 3 reads the CH6 pair in every mode, the same pair as
                    ' cboLoopAOpenLoopPh6, so both boxes change together.
                    Dim CH6_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_PWM_FORCE_HI_BIF)
                    Dim CH6_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH6_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH6_PWM_FORCE_HI_BIF = 0 And CH6_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH6_PWM_FORCE_HI_BIF = 1 And CH6_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)

                Case Me.cboLoopBOpenLoopPh4.Name

                    ' Loop B phase 4 reads the CH5 pair in every mode. That pair is shared with
                    ' cboLoopAOpenLoopPh5 and, in mode 3 or 7, with cboLoopBOpenLoopPh1.
                    Dim CH5_PWM_FORCE_HI_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_PWM_FORCE_HI_BIF)
                    Dim CH5_PWM_FORCE_LO_BIF As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.CH5_PWM_FORCE_LO_BIF)
                    Dim err As String = ""
                    If (CH5_PWM_FORCE_HI_BIF = 0 And CH5_PWM_FORCE_LO_BIF = 0) Then
                        comboObject.SelectedIndex = 0
                    ElseIf (CH5_PWM_FORCE_HI_BIF = 1 And CH5_PWM_FORCE_LO_BIF = 1) Then
                        comboObject.SelectedIndex = 1
                    Else
                        comboObject.SelectedIndex = -1
                        err = "Select a valid item"
                    End If
                    SetError(comboObject, err)


                Case Me.cboLoopAMinPulseWidth.Name

                    currentRegister = ControlDictionary(controlItem.Name)
                    ' The raw register value is used directly as the item index, so item order
                    ' must follow the register encoding: raw 0 selects the first item and raw 1
                    ' the second.
                    comboObject.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)


                Case Me.cboLoopBMinPulseWidth.Name
                    currentRegister = ControlDictionary(controlItem.Name)
                    comboObject.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)

                    SetError(comboObject, "")

                Case Else

                    'By default we'll just show up whats in the table if we do not have anything special in mind for the control item.
                    Try
                        ' Any failure in the lookup ends in the Catch, as does a raw value beyond
                        ' the item count, which makes setting SelectedIndex throw; the box is then
                        ' cleared and marked invalid. A raw 3 in a four-item list selects the last
                        ' item.
                        currentRegister = ControlDictionary(controlItem.Name)
                        comboObject.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister)
                        SetError(comboObject, "")

                    Catch ex As Exception
                        comboObject.SelectedIndex = -1
                        SetError(comboObject, "Select a valid item")
                    End Try

            End Select

        ElseIf (controlItem.GetType Is GetType(System.Windows.Forms.TextBox)) Then

            Try
                ' Text boxes with no ControlDictionary entry are skipped. The whole branch sits in
                ' a Try with an empty Catch, so a failed read or conversion leaves the box as it
                ' was and shows no error.
                If (ControlDictionary.ContainsKey(controlItem.Name)) Then
                    currentRegister = ControlDictionary(controlItem.Name)
                    Dim txtObject As TextBox = DirectCast(controlItem, TextBox)

                    Select Case txtObject.Name

                        Case Me.txtNvmAddress.Name
                            ' The register holds half the displayed address. The raw value is
                            ' doubled and shown in hex without a prefix, so raw 12 displays "18"
                            ' and raw 100 displays "C8".
                            Dim AddressValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister) * 2
                            txtObject.Text = Hex(AddressValue).ToString

                            ' With Option Strict Off, the "&H"-prefixed string converts to an
                            ' Integer as a hexadecimal literal. A value above 255 only occurs when
                            ' the raw register is 128 or more. A raw 0 is refused only while the
                            ' NVM address is in use (XV_SADDR_OVERRIDE 1); a new device holds 0
                            ' with pinset encoding.
                            Dim NVM_location As Integer = ("&H" + txtNvmAddress.Text)
                            ' Raw 12 shows "18" and raw 119 shows "EE", and both are refused by
                            ' their text; raw 128 shows "100", which converts to 256. The text
                            ' comparisons rely on Hex giving upper-case digits with no leading
                            ' zeros.
                            If ((NVM_location = 0 And GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SADDR_OVERRIDE) = 1) Or txtNvmAddress.Text = "18" Or txtNvmAddress.Text = "EE" Or NVM_location > 255) Then
                                SetError(txtNvmAddress, "Please enter a valid address between [02- 16] and [19-FE] other than 00, 18, and EE")
                            End If

                    End Select
                End If
            Catch ex As Exception
            End Try
        End If

        ' The button text is reset at the end of every call, including each recursive call for a
        ' child, so it reads "Write to device" once any refresh finishes.
        btnWrite.Text = "Write to device"
    End Sub


    ''' <summary>
    ''' Order matters. The base address is written on its own first, then the stored device address
    ''' is moved, and only after that is the collected list written and read back. Any exception
    ''' stops the whole sequence and shows its message as the button's error text.
    ''' </summary>
    Private Sub UpdateRegisters()

        ' rc_w holds the status of the list write and then of the read-back. 0 means success, -1
        ' is reported as a USB connection problem, and any other value as an I2C bus interruption.
        Dim rc_w As Integer
        Dim RegisterList As New List(Of RegisterClass)
        ' This table must keep the same values and order as the one in RefreshForm and the items
        ' of cboBaseAddress, because the selected item index picks the value from it.
        Dim usedAddressList() As Integer = {24, 25, 56, 57, 88, 89, 120, 121}

        Try
            'Sierra B moves you back by 32 i2c address units when selecting the base address
            If Not (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250B" Or
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286B" Or
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250C" Or
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286C") Then
                ' The base-address step runs only for parts other than the four listed, and only
                ' when cboAddressSelection is not on item 0. Otherwise SADDR_BASE and the stored
                ' I2C address stay as they are.
                If (cboAddressSelection.SelectedIndex <> 0) Then
                    ' With no base address selected the index is -1, so indexing the array throws
                    ' and the outer Catch shows the message before anything is written.
                    Dim selected_value As Integer = usedAddressList(cboBaseAddress.SelectedIndex)
                    ' The current base must be read here, before the cache is overwritten below,
                    ' because the address shift needs both the old and the new value.
                    Dim current_value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SADDR_BASE)
                    Dim deviceAddress As Byte = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress

                    ' WriteRegister is passed no value, so the new base is stored with
                    ' UpdateRegisterValue before the write call.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SADDR_BASE, selected_value)
                    WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SADDR_BASE)

                    ' The stored address moves by the difference between the new and old base and
                    ' wraps at 128. With address 64, old base 24 and new base 56 it becomes 96.
                    ' With new base 120 it would be 160, which Mod 128 turns into 32.
                    GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress = (((deviceAddress - current_value) + selected_value) Mod 128)
                End If
            End If

            ' Action_19_3 receives the list before the controls are walked, so any registers it
            ' adds come ahead of those collected from the controls.
            Action_19_3(RegisterList)
            ' The collecting overload is called for every control on every tab page, with no
            ' Enabled test here, unlike RefreshForm.
            For Each tabPage As TabPage In tbcTopLevel.TabPages
                For Each item As Control In tabPage.Controls
                    UpdateRegisters(item, RegisterList)
                Next
            Next

            'Reset the shutdown threshold mask previous update flag
            shutdown_mask_previous_updated = False

            ' The read-back runs only after a write that returned 0, so after a failed write rc_w
            ' still holds the write's status for the message below.
            rc_w = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
            If rc_w = 0 Then
                rc_w = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, RegisterList)
            End If

            If rc_w = 0 Then
                errWriteButton.SetError(btnWrite, "")
            ElseIf rc_w = -1 Then
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
            End If

        Catch ex As Exception
            ' Any exception in the sequence, including one from the base-address write, lands
            ' here, and its Message becomes the button's error text. A failure before the list
            ' write means the list is neither written nor read back.
            errWriteButton.SetError(btnWrite, ex.Message)
        End Try

    End Sub


End Class
