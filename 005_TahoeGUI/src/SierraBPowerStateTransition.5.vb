' Converts the form's controls into raw register codes for the selected group and device, and
' collects the registers that need to go out. UpdateRegisters walks the control tree recursively.
' Each leaf's value becomes a code through either a per-control formula or the Offset/Delta
' scaling looked up in ControlDictionary. The code is stored with UpdateRegisterValue and the
' register is appended to the shared command list. The two VR14 enable registers decide whether
' the per-power-state PFM settings come from checkboxes or from combo boxes. Helpers rebuild a
' voltage list, react to phase drop edits once the form is loaded, and refill numeric text left
' empty.
Imports System.Windows.Forms.DataVisualization.Charting
Imports TahoeGUI.Registers.Sierra.B
Imports TahoeGUI.Utility
Partial Public Class SierraBPowerStateTransition
    Inherits System.Windows.Forms.Form

#Region "Control - Register Dictionary"

    ''' <summary>
    ''' Walks the tree depth first, passing the same commandList to every recursive call.
    ''' TabControl, GroupBox and Panel only recurse, while CheckBox, NumericUpDown and ComboBox
    ''' leaves store a code and queue their register. A register can be queued more than once; for
    ''' example, each of the four loop A PFM checkboxes adds LP0_PD_EN_PFM. A leaf that reaches a
    ''' ControlDictionary lookup must have an entry there, or the lookup fails.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim reg As RegisterClass

        ' Both flags are read again on every call, recursive calls included. A value of 1 selects
        ' the checkbox path for PFM per power state, and 0 selects the combo box path, which also
        ' sets autophase bits.
        Dim bLoopAVin14Enable As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VR14_ENABLE)
        Dim bLoopBVin14Enable As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VR14_ENABLE)

        ' GetType compares exact types, so a control derived from one of these classes falls into
        ' Case Else and is skipped along with its children.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tabCtl As TabControl = controlItem
                ' Every tab page is visited, not only the one on screen, so hidden pages still
                ' contribute registers.
                For Each tabPg As TabPage In tabCtl.TabPages
                    For Each Item As Control In tabPg.Controls
                        UpdateRegisters(Item, commandList)
                    Next
                Next
            Case GetType(GroupBox)
                Dim grpBox As GroupBox = controlItem
                For Each Item As Control In grpBox.Controls
                    UpdateRegisters(Item, commandList)
                Next
            Case GetType(Panel)
                Dim pnl As Panel = controlItem
                For Each Item As Control In pnl.Controls
                    UpdateRegisters(Item, commandList)
                Next
            Case GetType(CheckBox)
                Select Case controlItem.Name
                    ' The four checkboxes share one register, and the whole value is rebuilt from
                    ' all four whichever one is visited, so visiting order does not matter.
                    ' Weights are PS0=1, PS1=2, PS2=4, PS3=8; PS0 and PS2 checked give 1+4=5.
                    Case chkLoopAPS0PFM.Name, chkLoopAPS1PFM.Name, chkLoopAPS2PFM.Name, chkLoopAPS3PFM.Name
                        ' With the flag at any value other than 1, these checkboxes store and
                        ' queue nothing, and the combo box branch below owns the PFM register
                        ' instead.
                        If bLoopAVin14Enable = 1 Then
                            Dim pfmValue As Integer = CInt((Bln2Int(chkLoopAPS0PFM.Checked)) + (Bln2Int(chkLoopAPS1PFM.Checked) * 2) + (Bln2Int(chkLoopAPS2PFM.Checked) * 4) + (Bln2Int(chkLoopAPS3PFM.Checked) * 8))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM, pfmValue)
                            commandList.Add(SierraB.LP0_PD_EN_PFM)
                        End If
                    ' Same weighting as loop A, written to the loop B PFM register under the loop
                    ' B VR14 flag.
                    Case chkLoopBPS0PFM.Name, chkLoopBPS1PFM.Name, chkLoopBPS2PFM.Name, chkLoopBPS3PFM.Name
                        If bLoopBVin14Enable = 1 Then
                            Dim pfmValue As Integer = CInt((Bln2Int(chkLoopBPS0PFM.Checked)) + (Bln2Int(chkLoopBPS1PFM.Checked) * 2) + (Bln2Int(chkLoopBPS2PFM.Checked) * 4) + (Bln2Int(chkLoopBPS3PFM.Checked) * 8))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM, pfmValue)
                            commandList.Add(SierraB.LP1_PD_EN_PFM)
                        End If
                    ' This checkbox is matched so that it maps to nothing here; it stores no
                    ' register and needs no ControlDictionary entry.
                    Case chkLoopBIgnoreSetPS.Name

                    Case Else
                        ' A generic checkbox stores 1 when checked and 0 when cleared.
                        reg = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        Dim chkBox As CheckBox = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(chkBox.Checked))
                End Select
            Case GetType(NumericUpDown)
                Dim nud As NumericUpDown
                Dim kavpInt As Int32
                Select Case controlItem.Name
                    ' The code is the number of increments in the value. A value of 0.05 with
                    ' increment 0.01 gives 5, and CInt rounds any remainder to the nearest
                    ' integer.
                    Case nudLoopAVdropThresholdExitPFM.Name
                        nud = nudLoopAVdropThresholdExitPFM
                        reg = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nud.Value / nud.Increment)))
                        commandList.Add(reg)
                        ' Exit Sub ends only this call for a leaf control, and the caller's loop
                        ' goes on with the next sibling.
                        Exit Sub
                    Case nudLoopAPhaseAddVerrorThreshold.Name
                        nud = nudLoopAPhaseAddVerrorThreshold
                        reg = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nud.Value / nud.Increment)))
                        commandList.Add(reg)
                        Exit Sub
                    Case nudLoopBVdropThresholdExitPFM.Name
                        nud = nudLoopBVdropThresholdExitPFM
                        reg = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nud.Value / nud.Increment)))
                        commandList.Add(reg)
                        Exit Sub
                    Case nudLoopBPhaseAddVerrorThreshold.Name
                        nud = nudLoopBPhaseAddVerrorThreshold
                        reg = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nud.Value / nud.Increment)))
                        commandList.Add(reg)
                        Exit Sub
                    ' These controls hold the raw code itself, so the value is stored after CInt
                    ' rounding and nothing else.
                    Case nudLoopARebalancingTime.Name, nudLoopADropDelay.Name, nudLoopBRebalancingTime.Name, nudLoopBDropDelay.Name
                        Dim numeric As NumericUpDown = controlItem
                        reg = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt(numeric.Value))
                        commandList.Add(reg)
                        Exit Sub

                    ' The loadline code depends on the current KAVP register. kavpValue = (code ×
                    ' Delta + Offset) / 8, and the stored code is value / kavpValue − 1. If
                    ' kavpValue works out to 0.5 and the control shows 1.0, the code is 1.0 / 0.5
                    ' − 1 = 1.
                    Case nudLoopALoadlineInPFM.Name
                        nud = controlItem
                        reg = ControlDictionary(controlItem.Name)
                        Dim kavp As RegisterClass = SierraB.LP0_KAVP
                        kavpInt = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, kavp)
                        ' The integer is tested as a Boolean, so a KAVP code of zero stores
                        ' nothing and queues nothing for the loadline register.
                        If kavpInt Then
                            Dim kavpValue As Single = ((kavpInt * kavp.Delta + kavp.Offset) / 8)
                            Dim regValue As Int32 = CInt((nud.Value / kavpValue - 1))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, regValue)
                            commandList.Add(reg)
                        End If
                        Exit Sub
                    ' Same KAVP-based conversion as loop A, using the loop B KAVP register.
                    Case nudLoopBLoadlineInPFM.Name
                        nud = controlItem
                        reg = ControlDictionary(controlItem.Name)
                        Dim kavp As RegisterClass = SierraB.LP1_KAVP
                        kavpInt = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, kavp)
                        If kavpInt Then
                            Dim kavpValue As Single = ((kavpInt * kavp.Delta + kavp.Offset) / 8)
                            Dim regValue As Int32 = CInt((nud.Value / kavpValue - 1))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, regValue)
                            commandList.Add(reg)
                        End If
                        Exit Sub

                    ' The first drop threshold is stored halved. Each later one stores half its
                    ' gap from the previous threshold, so thresholds of 10 and 16 give codes 5 and
                    ' 3. A disabled control falls out of the Select, and the call ends with
                    ' nothing queued.
                    Case nudLoopAPhaseDropTo1Phase.Name
                        If nudLoopAPhaseDropTo1Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt(nud.Value / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopAPhaseDropTo2Phase.Name
                        If nudLoopAPhaseDropTo2Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            ' Reads the neighbouring 1-phase control directly. If that control
                            ' changes, this register's code no longer matches the 2-phase value
                            ' until this control is processed again.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopAPhaseDropTo2Phase.Value - nudLoopAPhaseDropTo1Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopAPhaseDropTo3Phase.Name
                        If nudLoopAPhaseDropTo3Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopAPhaseDropTo3Phase.Value - nudLoopAPhaseDropTo2Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopAPhaseDropTo4Phase.Name
                        If nudLoopAPhaseDropTo4Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopAPhaseDropTo4Phase.Value - nudLoopAPhaseDropTo3Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopAPhaseDropTo5Phase.Name
                        If nudLoopAPhaseDropTo5Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopAPhaseDropTo5Phase.Value - nudLoopAPhaseDropTo4Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopAPhaseDropTo6Phase.Name
                        If nudLoopAPhaseDropTo6Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopAPhaseDropTo6Phase.Value - nudLoopAPhaseDropTo5Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopAPhaseDropTo7Phase.Name
                        If nudLoopAPhaseDropTo7Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopAPhaseDropTo7Phase.Value - nudLoopAPhaseDropTo6Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    ' Loop B is converted with the same half-value and half-gap scheme, but only
                    ' through the 3-phase threshold.
                    Case nudLoopBPhaseDropTo1Phase.Name
                        If nudLoopBPhaseDropTo1Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt(nud.Value / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopBPhaseDropTo2Phase.Name
                        If nudLoopBPhaseDropTo2Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopBPhaseDropTo2Phase.Value - nudLoopBPhaseDropTo1Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If
                    Case nudLoopBPhaseDropTo3Phase.Name
                        If nudLoopBPhaseDropTo3Phase.Enabled Then
                            nud = controlItem
                            reg = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, CInt((nudLoopBPhaseDropTo3Phase.Value - nudLoopBPhaseDropTo2Phase.Value) / 2))
                            commandList.Add(reg)
                            Exit Sub
                        End If

                    ' Generic scaling: code = (value − Offset) / Delta, rounded by CInt. A value
                    ' of 1.2 with Offset 0.2 and Delta 0.1 gives 10.
                    Case Else
                        reg = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        nud = controlItem
                        Dim intValue As Int32 = CInt((nud.Value - reg.Offset) / reg.Delta)
                        ' Negative codes pass through Int2UInt with the register's bit length
                        ' before storing, and non-negative codes are stored unchanged.
                        If intValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(intValue, reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, intValue)
                        End If
                End Select
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    ' The same selected index goes to both the OTP and the active phase-shedding
                    ' register, and both are queued.
                    Case cboLoopAAutoPhasing.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT_OTP, cboLoopAAutoPhasing.SelectedIndex)
                        commandList.Add(SierraB.LP0_PHSHED_ACT_OTP)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT, cboLoopAAutoPhasing.SelectedIndex)
                        commandList.Add(SierraB.LP0_PHSHED_ACT)
                    Case cboLoopBAutoPhasing.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT_OTP, cboLoopBAutoPhasing.SelectedIndex)
                        commandList.Add(SierraB.LP1_PHSHED_ACT_OTP)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT, cboLoopBAutoPhasing.SelectedIndex)
                        commandList.Add(SierraB.LP1_PHSHED_ACT)
                    ' Used only when the VR14 flag is 0. The combo's position in the list (0 to 3)
                    ' picks which bit to change in two registers at once, and the other bits keep
                    ' their current values.
                    Case cboLoopAPS0AutoPhasing.Name, cboLoopAPS1AutoPhasing.Name, cboLoopAPS2AutoPhasing.Name, cboLoopAPS3PFM.Name
                        If bLoopAVin14Enable = 0 Then
                            ' Both registers are queued before their new values are worked out
                            ' further down this branch.
                            commandList.Add(SierraB.LP0_PD_EN_AUTOPHASE)
                            commandList.Add(SierraB.LP0_PD_EN_PFM)
                            'grab selected index
                            Dim cbo As ComboBox = controlItem
                            ' IndexOf gives 0 for PS0 up to 3 for PS3PFM, so the bit position
                            ' passed to ReplaceBit below runs from 3 down to 0.
                            Dim index As Integer = New List(Of ComboBox) From {cboLoopAPS0AutoPhasing, cboLoopAPS1AutoPhasing, cboLoopAPS2AutoPhasing, cboLoopAPS3PFM}.IndexOf(cbo)

                            'grab register values for Autophase / PFM
                            Dim autoPhaseInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE)
                            ' The current codes are turned into binary strings of the register's
                            ' length, so a single character can be replaced and the rest read
                            ' back.
                            Dim autoPhaseStr As String = Int2Bin(autoPhaseInt, SierraB.LP0_PD_EN_AUTOPHASE.Length)
                            Dim pfmInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM)
                            Dim pfmStr As String = Int2Bin(pfmInt, SierraB.LP0_PD_EN_PFM.Length)
                            'check selected index of combobox
                            Select Case cbo.SelectedIndex
                                Case 0
                                    autoPhaseInt = Bin2Int(ReplaceBit(autoPhaseStr, 3 - index, "0"), False)
                                    pfmInt = Bin2Int(ReplaceBit(pfmStr, 3 - index, "0"), False)
                                Case 1
                                    autoPhaseInt = Bin2Int(ReplaceBit(autoPhaseStr, 3 - index, "1"), False)
                                    pfmInt = Bin2Int(ReplaceBit(pfmStr, 3 - index, "0"), False)
                                Case 2
                                    autoPhaseInt = Bin2Int(ReplaceBit(autoPhaseStr, 3 - index, "1"), False)
                                    pfmInt = Bin2Int(ReplaceBit(pfmStr, 3 - index, "1"), False)
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_AUTOPHASE, autoPhaseInt)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PD_EN_PFM, pfmInt)
                            ' Whenever a per-state setting is stored, the OTP phase-shedding
                            ' register is forced to 1 and queued.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_PHSHED_ACT_OTP, 1)
                            commandList.Add(SierraB.LP0_PHSHED_ACT_OTP)
                        End If
                    ' Mirrors the loop A branch on the loop B registers, under the loop B VR14
                    ' flag.
                    Case cboLoopBPS0AutoPhasing.Name, cboLoopBPS1AutoPhasing.Name, cboLoopBPS2AutoPhasing.Name, cboLoopBPS3PFM.Name
                        If bLoopBVin14Enable = 0 Then
                            commandList.Add(SierraB.LP1_PD_EN_AUTOPHASE)
                            commandList.Add(SierraB.LP1_PD_EN_PFM)
                            'grab selected index
                            Dim cbo As ComboBox = controlItem
                            Dim index As Integer = New List(Of ComboBox) From {cboLoopBPS0AutoPhasing, cboLoopBPS1AutoPhasing, cboLoopBPS2AutoPhasing, cboLoopBPS3PFM}.IndexOf(cbo)

                            'grab register values for Autophase / PFM
                            Dim autoPhaseInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE)
                            Dim autoPhaseStr As String = Int2Bin(autoPhaseInt, SierraB.LP1_PD_EN_AUTOPHASE.Length)
                            Dim pfmInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM)
                            Dim pfmStr As String = Int2Bin(pfmInt, SierraB.LP1_PD_EN_PFM.Length)
                            'check selected index of combobox
                            Select Case cbo.SelectedIndex
                                Case 0
                                    autoPhaseInt = Bin2Int(ReplaceBit(autoPhaseStr, 3 - index, "0"), False)
                                    pfmInt = Bin2Int(ReplaceBit(pfmStr, 3 - index, "0"), False)
                                Case 1
                                    autoPhaseInt = Bin2Int(ReplaceBit(autoPhaseStr, 3 - index, "1"), False)
                                    pfmInt = Bin2Int(ReplaceBit(pfmStr, 3 - index, "0"), False)
                                Case 2
                                    autoPhaseInt = Bin2Int(ReplaceBit(autoPhaseStr, 3 - index, "1"), False)
                                    pfmInt = Bin2Int(ReplaceBit(pfmStr, 3 - index, "1"), False)
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_AUTOPHASE, autoPhaseInt)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PD_EN_PFM, pfmInt)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PHSHED_ACT_OTP, 1)
                            commandList.Add(SierraB.LP1_PHSHED_ACT_OTP)
                        End If

                    ' Index 0 stores 0 and index 1 stores 2. Any other index stores nothing, but
                    ' the register is still queued with whatever it already held.
                    Case cboLoopAAtrPs1.Name, cboLoopAAtrPs2.Name, cboLoopBAtrPs1.Name, cboLoopBAtrPs2.Name
                        reg = ControlDictionary(controlItem.Name)
                        Dim cbo As ComboBox = controlItem
                        If cbo.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 0)
                        ElseIf cbo.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 2)
                        End If
                        commandList.Add(reg)
                    ' The selected index is the code, so list order must match the register
                    ' encoding; −1 with no selection is stored as is.
                    Case Else
                        reg = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        Dim cbo As ComboBox = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cbo.SelectedIndex)
                End Select
            Case Else
                'do nothing
        End Select
    End Sub

#End Region

#Region "Loadline to PFM Set Code"

    ''' <summary>
    ''' Rebuilds the list for VID table 0 or 1. Item 0 is 0.000 V, and items 1 to 255 are (0.25 +
    ''' 0.005 × (i − 1)) × scale, where scale is 2 for table 0 and 1 for table 1. Item 11 reads
    ''' 0.300 V for table 1 and 0.600 V for table 0, so the item index equals the code.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef cboControl As ComboBox, ByRef vidTableValue As Int32)
        Dim modValue As Int32 = 0
        Select Case vidTableValue
            Case 0, 1
                If vidTableValue = 0 Then modValue = 2 Else If vidTableValue = 1 Then modValue = 1 Else modValue = 0
                ' Items.Count is tested as a Boolean. The old selection is saved in Tag before
                ' Clear, because Clear drops the selection; a first fill starts at index 0.
                If cboControl.Items.Count Then
                    cboControl.Tag = cboControl.SelectedIndex
                    cboControl.Items.Clear()
                Else
                    cboControl.Tag = 0
                End If
                cboControl.Items.Add("0.000 V")
                For i As Int32 = 1 To 255
                    cboControl.Items.Add(Format(((0.25 + 0.005 * (i - 1)) * modValue), "0.000 V"))
                Next
                ' The saved index is put back after the refill. Every refill has 256 items, so an
                ' old index still points at the same code, and a saved −1 leaves nothing selected.
                cboControl.SelectedIndex = cboControl.Tag
            ' Any other table value empties the list, leaves nothing selected and flags the
            ' control with an error message.
            Case Else
                modValue = 0
                cboControl.Items.Clear()
                cboControl.SelectedIndex = -1
                SetError(cboControl, "Select a valid item")
        End Select
    End Sub

#End Region

#Region "Loop A/B Phase Drop Control Events"

    ''' <summary>
    ''' Acts only once the form is loaded and visible, so values set while the form is being filled
    ''' cause no adjustment. The asterisk marks pending changes. The drop adjustment runs for the
    ''' changed control before the add adjustment.
    ''' </summary>
    Private Sub nudLoopAPhaseDrop_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAPhaseDropTo7Phase.ValueChanged, nudLoopAPhaseDropTo6Phase.ValueChanged, nudLoopAPhaseDropTo5Phase.ValueChanged, nudLoopAPhaseDropTo4Phase.ValueChanged, nudLoopAPhaseDropTo3Phase.ValueChanged, nudLoopAPhaseDropTo2Phase.ValueChanged, nudLoopAPhaseDropTo1Phase.ValueChanged
        If FormLoaded And Visible Then
            btnWrite.Text = "Write to device*"
            AdjustLoopAPhaseDrop(CType(sender, NumericUpDown))
            AdjustLoopAPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the drop handler, but runs only the phase add adjustment.
    ''' </summary>
    Private Sub nudLoopAPhaseAddHysteresis_ValueChanged(sender As Object, e As EventArgs)
        If FormLoaded And Visible Then
            btnWrite.Text = "Write to device*"
            AdjustLoopAPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' If the user empties a NumericUpDown's text and leaves, Value keeps its last number while the
    ''' text box stays blank. This refills the inner text box (Controls(1)) with the value. With
    ''' DecimalPlaces 3 the pattern "0." is padded to "0.000", so a value of 1.5 shows as 1.500.
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopAOffsetVout.Leave, nudLoopAKpAVP.Leave, nudLoopAHiZDelayCompensation.Leave, nudLoopADropDelay.Leave, nudLoopACurrentThresholdExitPFM.Leave, nudLoopACurrentThresholdEnterPFM.Leave, nudLoopACurrentReadingGainAdjust.Leave, nudLoopALoadlineInPFM.Leave, nudLoopAMinHizDurationExitPFM.Leave, nudLoopAPhaseAddVerrorThreshold.Leave, nudLoopAPhaseDropTo1Phase.Leave, nudLoopAPhaseDropTo2Phase.Leave, nudLoopAPhaseDropTo3Phase.Leave, nudLoopAPhaseDropTo4Phase.Leave, nudLoopAPhaseDropTo5Phase.Leave, nudLoopAPhaseDropTo6Phase.Leave, nudLoopAPhaseDropTo7Phase.Leave, nudLoopAVdropThresholdExitPFM.Leave, nudLoopAVinScaleFactor.Leave, nudLoopBOffsetVout.Leave, nudLoopBKpAVP.Leave, nudLoopBHiZDelayCompensation.Leave, nudLoopBDropDelay.Leave, nudLoopBCurrentThresholdExitPFM.Leave, nudLoopBCurrentThresholdEnterPFM.Leave, nudLoopBCurrentReadingGainAdjust.Leave, nudLoopBLoadlineInPFM.Leave, nudLoopBMinHizDurationExitPFM.Leave, nudLoopBPhaseAddVerrorThreshold.Leave, nudLoopBPhaseDropTo1Phase.Leave, nudLoopBPhaseDropTo2Phase.Leave, nudLoopBPhaseDropTo3Phase.Leave, nudLoopBVdropThresholdExitPFM.Leave, nudLoopBVinScaleFactor.Leave
        Dim nud As NumericUpDown = sender
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

#End Region

End Class
