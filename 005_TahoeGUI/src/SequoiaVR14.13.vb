' Part of a Windows Forms form that edits a voltage regulator's SVID settings for two loops, A and
' B. A register VID code becomes a voltage string through one of three linear tables: 10 mV steps
' from 0.5 V, 5 mV steps from 0.25 V, or 10 mV steps from 0.2 V. Those strings fill combo boxes or
' text boxes, and a max-VID offset is recalculated whenever a loop's table selection changes.
' Other handlers enable groups of controls from write checkboxes, check that the loops' address
' bases differ, and show the group that matches the SVID support selection. Register values come
' from GetRegisterValue for the selected group and device, and several handlers wait for
' FormLoaded.
Imports TahoeGUI.SequoiaRegisterModule.Sequoia

Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

#Region "State Table 59"

    ''' <summary>
    ''' Fills the control from the register bound to its name in ControlDictionary. For a combo box
    ''' it lists 256 entries: index 0 is "0.000" and index i is base + step*(i-1). Because the item
    ''' index equals the register code, the current value is selected with SelectedIndex = regValue.
    ''' vidTableValue 0 uses 0.5 V with 0.01 steps, 1 uses 0.25 V with 0.005 steps, and 3 uses 0.2 V
    ''' with 0.01 steps. For example, table 0 with code 3 selects "0.520", and code 255 gives
    ''' "3.040".
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        'This code was changed because if we select an item from a combobox that is different form
        '5 or 10 mV, then we should take Vboot Vout_max and SetVID values from 5mV table

        If controlItem.GetType Is GetType(ComboBox) Then
            Dim cbo As ComboBox = DirectCast(controlItem, ComboBox)
            Dim reg As RegisterClass = ControlDictionary.Item(cbo.Name)

            Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

            cbo.Items.Clear()

            ' All three reverse-lookup dictionaries are emptied on every call, and only the
            ' selected table's dictionary is refilled, so afterwards the other two stay empty. The
            ' dictionaries map a formatted voltage string back to its register code.
            vid10mvTableDictionary.Clear()
            vid5mvTableDictionary.Clear()
            vid10mvImvp9TableDictionary.Clear()

            Select Case vidTableValue
                Case 0
                    'One more for vout_max as a combo box
                    Dim vid As String = "0.000" '(00000000h)
                    cbo.Items.Add(vid)
                    ' The ContainsKey guard keeps the first code for a string if a formatted value
                    ' ever repeats, so Add never throws on a duplicate key.
                    If Not vid10mvTableDictionary.ContainsKey(vid) Then
                        vid10mvTableDictionary.Add(vid, 0)
                    End If
                    For i = 1 To 255
                        ' Code 2 gives 0.5 + 0.01*1 = "0.510", and code 255 gives 0.5 + 2.54 =
                        ' "3.040".
                        vid = Format(0.5 + 0.01 * (i - 1), "0.000")
                        cbo.Items.Add(vid)
                        If Not vid10mvTableDictionary.ContainsKey(vid) Then
                            vid10mvTableDictionary.Add(vid, i)
                        End If
                    Next
                    ' A disabled control that is not in lstAlwaysUpdate still gets the full item
                    ' list, but its selection is not touched, so it keeps no register-driven
                    ' selection.
                    If Not cbo.Enabled And Not lstAlwaysUpdate.Contains(cbo) Then Exit Select
                    ' A code above 255 has no matching item, so the selection and text are cleared
                    ' and an error is set on the parent instead.
                    If regValue > (cbo.Items.Count - 1) Then
                        cbo.SelectedIndex = -1
                        SetError(cbo.Parent, "Please select a valid value.")
                        cbo.Text = ""
                    Else
                        cbo.SelectedIndex = regValue
                    End If
                Case 1
                    'One more for vout_max as a combo box
                    Dim vid As String = "0.000" '(00000000h)
                    cbo.Items.Add(vid)
                    If Not vid5mvTableDictionary.ContainsKey(vid) Then
                        vid5mvTableDictionary.Add(vid, 0)
                    End If
                    For i = 1 To 255
                        ' In this 5 mV table, code 11 gives 0.25 + 0.005*10 = "0.300", and code
                        ' 255 gives "1.520".
                        vid = Format(0.25 + 0.005 * (i - 1), "0.000")
                        cbo.Items.Add(vid)
                        If Not vid5mvTableDictionary.ContainsKey(vid) Then
                            vid5mvTableDictionary.Add(vid, i)
                        End If
                    Next
                    If Not cbo.Enabled And Not lstAlwaysUpdate.Contains(cbo) Then Exit Select
                    If regValue > (cbo.Items.Count - 1) Then
                        cbo.SelectedIndex = -1
                        SetError(cbo.Parent, "Please select a valid value.")
                        cbo.Text = ""
                    Else
                        cbo.SelectedIndex = regValue
                    End If
                Case 3
                    'One more for vout_max as a combo box
                    Dim vid As String = "0.000" '(00000000h)
                    cbo.Items.Add(vid)
                    If Not vid10mvImvp9TableDictionary.ContainsKey(vid) Then
                        vid10mvImvp9TableDictionary.Add(vid, 0)
                    End If
                    For i = 1 To 255
                        ' In the 0.2 V table, code 255 gives 0.2 + 2.54 = "2.740".
                        vid = Format(0.2 + 0.01 * (i - 1), "0.000")
                        cbo.Items.Add(vid)
                        If Not vid10mvImvp9TableDictionary.ContainsKey(vid) Then
                            vid10mvImvp9TableDictionary.Add(vid, i)
                        End If
                    Next
                    If Not cbo.Enabled And Not lstAlwaysUpdate.Contains(cbo) Then Exit Select
                    If regValue > (cbo.Items.Count - 1) Then
                        cbo.SelectedIndex = -1
                        SetError(cbo.Parent, "Please select a valid value.")
                        cbo.Text = ""
                    Else
                        cbo.SelectedIndex = regValue
                    End If
                ' Any other table value, including -1 when nothing is selected, leaves the combo
                ' box empty. Only value 2 puts a message on the parent; every other value calls
                ' SetError with an empty string.
                Case Else
                    cbo.Items.Clear()
                    cbo.SelectedIndex = -1
                    Dim sError As String = ""
                    If vidTableValue = 2 Then sError = "Please select a valid value"
                    SetError(cbo.Parent, sError)
            End Select
        ElseIf controlItem.GetType Is GetType(TextBox) Then
            Dim txt As TextBox = DirectCast(controlItem, TextBox)

            Dim reg As RegisterClass = ControlDictionary.Item(txt.Name)

            Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

            ' The text-box path applies the same three formulas directly to the register code and
            ' shows one value, without touching the lookup dictionaries. For example, table 1 with
            ' code 11 shows "0.300", and an unknown table shows "N/A".
            Select Case vidTableValue
                Case 0
                    If regValue = 0 Then
                        txt.Text = "0.000"
                    Else
                        txt.Text = Format(0.5 + 0.01 * (regValue - 1), "0.000")
                    End If
                Case 1
                    If regValue = 0 Then
                        txt.Text = "0.000"
                    Else
                        txt.Text = Format(0.25 + 0.005 * (regValue - 1), "0.000")
                    End If
                Case 3
                    If regValue = 0 Then
                        txt.Text = "0.000"
                    Else
                        txt.Text = Format(0.2 + 0.01 * (regValue - 1), "0.000")
                    End If
                Case Else
                    txt.Text = "N/A"
            End Select
        Else
            ' Only ComboBox and TextBox are handled; the type is compared exactly, so a control
            ' derived from either type also lands here.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub

    ''' <summary>
    ''' Converts a code to a voltage string with the same rules as the text-box branch of
    ''' PopulateVoutComboBox and has no side effects. Code 0 is always "0.000" for a known table.
    ''' For example, table 3 with code 2 gives 0.2 + 0.01 = "0.210".
    ''' </summary>
    Private Function GetVidValue(ByVal vidTable As Integer, ByVal registerValue As Integer) As String
        Select Case vidTable
            Case 0
                If registerValue = 0 Then
                    Return "0.000"
                Else
                    Return Format(0.5 + 0.01 * (registerValue - 1), "0.000")
                End If
            Case 1
                If registerValue = 0 Then
                    Return "0.000"
                Else
                    Return Format(0.25 + 0.005 * (registerValue - 1), "0.000")
                End If
            Case 3
                If registerValue = 0 Then
                    Return "0.000"
                Else
                    Return Format(0.2 + 0.01 * (registerValue - 1), "0.000")
                End If
            Case Else
                Return "N/A"
        End Select
    End Function

    ''' <summary>
    ''' Scans the four-character string from Int2Bin left to right and returns the position of the
    ''' first "1"; for the string "0100" the result is 1. It returns -1 when no "1" is present.
    ''' registerValue is passed ByRef but is never written.
    ''' </summary>
    Private Function CalculateSRSlowIndex(ByRef registerValue As Integer) As Integer
        'Return the index of the first occurance of a 1 in the binary value
        Dim sBin As String = Int2Bin(registerValue, 4) '4 bits
        Dim firstOccurance As Integer = -1 'default when no bit is set
        For i = 0 To 3
            ' Each single character is converted to a Double, so the string from Int2Bin must
            ' contain only digit characters or the conversion throws.
            If CType(sBin.Substring(i, 1), Double) = 1 Then
                firstOccurance = i
                Return firstOccurance
            End If
        Next

        Return firstOccurance
    End Function

    ''' <summary>
    ''' Checks both loops on every call. Protocol index 0 expects VID table index 1 (5 mV), and
    ''' protocol index 1 expects table index 0 (10 mV); any other protocol index clears the warning.
    ''' SetWarning is used rather than SetError, so the message only advises the user.
    ''' </summary>
    Private Sub CheckVIDTableErrors()
        Dim selIndex As Integer

        'Loop A
        selIndex = cboLoopAProtocolID.SelectedIndex
        Dim errString As String = ""
        If selIndex = 0 And Not cboLoopAVIDTable.SelectedIndex = 1 Then errString = "You should select 5mV table for VR14 with 5mV application"
        If selIndex = 1 And Not cboLoopAVIDTable.SelectedIndex = 0 Then errString = "You should select 10mV (VR12.5, VR13) table for VR14 with 10mV application"
        SetWarning(cboLoopAVIDTable, errString)
        'Loop B
        selIndex = cboLoopBProtocolID.SelectedIndex
        errString = ""
        If selIndex = 0 And Not cboLoopBVIDTable.SelectedIndex = 1 Then errString = "You should select 5mV table for VR14 with 5mV application"
        If selIndex = 1 And Not cboLoopBVIDTable.SelectedIndex = 0 Then errString = "You should select 10mV (VR12.5, VR13) table for VR14 with 10mV application"
        SetWarning(cboLoopBVIDTable, errString)
    End Sub

    ''' <summary>
    ''' Sets an error when the table selection is -1, repopulates Vboot, Vout_max and the I2C
    ''' Vout_max from the chosen table, re-runs the table/protocol warning, and then recomputes the
    ''' max-VID offset. Table index 2 is mapped to PopulateVoutComboBox table 3 (the 0.2 V base).
    ''' Index -1 is passed through unchanged, so it falls into that method's Case Else and clears
    ''' the lists.
    ''' </summary>
    Private Sub cboLoopAVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAVIDTable.SelectedIndexChanged
        'Populate VR12.5/13 Vboot, Vout_max, and Active/Slow I2C SetVid
        Dim lstCbo As New List(Of Control) From {cboLoopAVboot, cboLoopAVoutMax, cboLoopAI2CVoutMax}
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        Dim sError As String = ""
        If cbo.SelectedIndex = -1 Then
            sError = "Select a valid item."
        Else
            sError = Nothing

        End If
        SetError(cbo.Parent, sError)
        For Each item In lstCbo
            If item.Enabled Or lstAlwaysUpdate.Contains(item) Then
                If cboLoopAVIDTable.SelectedIndex = 2 Then
                    'COMMENT: populate vout_max and all setVID fields with imvp9 table
                    PopulateVoutComboBox(item, 3)
                Else
                    PopulateVoutComboBox(item, cboLoopAVIDTable.SelectedIndex)
                End If
            End If
        Next
        CheckVIDTableErrors()
        'Calculate new Max Vid offset
        Dim vid_max_h As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA) Mod 2
        Dim vid_max_l As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_L) Mod 256
        Dim vidoffset As Single
        ' For selection -1, vidoffset keeps its default of 0, and 0 is written to the offset
        ' box.
        If cboLoopAVIDTable.SelectedIndex <> -1 Then
            'COMMENT: THERE IS read-write INPUT FOR nudLoopAMaxVidOffset
            'SET max vid offset for checking Vout_max if selected VID is higher
            If cboLoopAVIDTable.SelectedIndex = 0 Then
                ' 0.49 + code*0.01 is the same line as 0.5 + 0.01*(code-1). For example, h=1 and
                ' l=4 give code 260 and 3.090. Formatting to three decimals before converting to
                ' Single rounds the result.
                vidoffset = Convert.ToSingle(Format(0.49 + (vid_max_h * 256 + vid_max_l) * 0.01, "0.000"))
            ElseIf cboLoopAVIDTable.SelectedIndex = 1 Then
                ' 5 mV table: code 260 gives 0.245 + 1.300 = 1.545.
                vidoffset = Convert.ToSingle(Format(0.245 + (vid_max_h * 256 + vid_max_l) * 0.005, "0.000"))
            ElseIf cboLoopAVIDTable.SelectedIndex = 2 Then
                vidoffset = Convert.ToSingle(Format(0.19 + (vid_max_h * 256 + vid_max_l) * 0.01, "0.000"))
            End If

        End If
        ' vidoffset stays 0 for any selection outside 0 to 2, and that 0 is written to the offset
        ' control.
        SetValue(nudLoopAMaxVidOffset, vidoffset)

    End Sub

    ''' <summary>
    ''' Loop B version of the table handler. It drives the loop B controls and reads the LP1 max-VID
    ''' registers with the same formulas, index mapping and -1 handling.
    ''' </summary>
    Private Sub cboLoopBVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBVIDTable.SelectedIndexChanged
        'Populate VR12.5/13 Vboot, Vout_max, and Active/Slow I2C SetVid
        Dim lstCbo As New List(Of Control) From {cboLoopBVboot, cboLoopBVoutMax, cboLoopBI2CVoutMax}
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        Dim sError As String = ""
        If cbo.SelectedIndex = -1 Then
            sError = "Select a valid item."
        Else
            sError = Nothing
        End If
        SetError(cbo.Parent, sError)
        For Each item In lstCbo
            If item.Enabled Or lstAlwaysUpdate.Contains(item) Then
                If cboLoopBVIDTable.SelectedIndex = 2 Then
                    'COMMENT: populate vout_max and all setVID fields with imvp9 table
                    PopulateVoutComboBox(item, 3)
                Else
                    PopulateVoutComboBox(item, cboLoopBVIDTable.SelectedIndex)
                End If
            End If
        Next

        CheckVIDTableErrors()
        'Calculate new Max Vid offset
        Dim vid_max_h As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA) Mod 2
        Dim vid_max_l As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_L) Mod 256
        Dim vidoffset As Single
        If cboLoopBVIDTable.SelectedIndex <> -1 Then
            'COMMENT: THERE IS read-write INPUT FOR nudLoopBMaxVidOffset
            'SET max vid offset for checking Vout_max if selected VID is higher
            If cboLoopBVIDTable.SelectedIndex = 0 Then
                ' Same offset formulas as loop A; for example, the 0.2 V table with code 1 gives
                ' 0.19 + 0.01 = 0.200.
                vidoffset = Convert.ToSingle(Format(0.49 + (vid_max_h * 256 + vid_max_l) * 0.01, "0.000"))
            ElseIf cboLoopBVIDTable.SelectedIndex = 1 Then
                vidoffset = Convert.ToSingle(Format(0.245 + (vid_max_h * 256 + vid_max_l) * 0.005, "0.000"))
            ElseIf cboLoopBVIDTable.SelectedIndex = 2 Then
                vidoffset = Convert.ToSingle(Format(0.19 + (vid_max_h * 256 + vid_max_l) * 0.01, "0.000"))
            End If
        End If
        SetValue(nudLoopBMaxVidOffset, vidoffset)
    End Sub

    ''' <summary>
    ''' The argument 0 selects loop A in SequoiaShowVoutSettings; the loop B button passes 1.
    ''' </summary>
    Private Sub btnLoopALoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopALoadlineSlope.Click
        'Open up a dialog to calculate the loadline slope value
        frmMain.SequoiaShowVoutSettings(0)
    End Sub

    Private Sub btnLoopBLoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBLoadlineSlope.Click
        'Open up a dialog to calculate the loadline slope value
        frmMain.SequoiaShowVoutSettings(1)
    End Sub
#End Region

#Region "State Table 60.2.4"

    ''' <summary>
    ''' Shared by both loops' address-base combo boxes. Nothing runs until FormLoaded is set, and
    ''' Action_6_4 runs only when the changed box has a selection.
    ''' </summary>
    Private Sub cboAddressBase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBAddressBase.SelectedIndexChanged, cboLoopAAddressBase.SelectedIndexChanged
        If FormLoaded = False Then Exit Sub
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        If cbo.SelectedIndex = -1 Then
            SetError(cbo.Parent, "Select a valid value")
        Else
            SetError(cbo.Parent, "")
            Action_6_4()
        End If

        'Validate addresses
        If cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex And cboLoopBAddressBase.Enabled And cboLoopBAddressBase.SelectedIndex <> 14 Then
            SetError(cboLoopBAddressBase.Parent, "SVID Address needs to be different.")
        ElseIf Not cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex And Not cboLoopAAddressBase.SelectedIndex = -1 And Not cboLoopBAddressBase.SelectedIndex = -1 Then
            SetError(cboLoopBAddressBase.Parent, "")
        End If

        UpdateWriteButtonText()
    End Sub

#End Region

#Region "State Table 60.2.5"

    'May not appear in all versions
    Private Sub chkRejectVIDOverVoutMax_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopADisableFilter.CheckedChanged, chkLoopBDisableFilter.CheckedChanged
        ' This handler is wired to the loops' DisableFilter checkboxes and only refreshes the
        ' write button text once the form is loaded.
        If FormLoaded = False Then Exit Sub
        UpdateWriteButtonText()
    End Sub

#End Region

#Region "State Table 60.2.6"

    ''' <summary>
    ''' The emulation-state call runs first, so the flag and per-control enabling are done before
    ''' the panel and group are set to match the checkbox.
    ''' </summary>
    Private Sub chkLoopAI2CEnabledWriteFunction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAI2CEnabledWrite.CheckedChanged
        LoopACheckSVIDEmulationState()

        If chkLoopAI2CEnabledWrite.Checked = True Then
            pnlLoopAi2c.Enabled = True
            grpLoopAI2CMultiVRConfig.Enabled = True
        Else
            pnlLoopAi2c.Enabled = False
            grpLoopAI2CMultiVRConfig.Enabled = False
        End If
        UpdateWriteButtonText()
    End Sub

    Private Sub chkLoopBI2CEnabledWriteFunction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBI2CEnabledWrite.CheckedChanged
        LoopBCheckSVIDEmulationState()

        If chkLoopBI2CEnabledWrite.Checked = True Then
            pnlLoopBi2c.Enabled = True
            grpLoopBI2CMultiVRConfig.Enabled = True
        Else
            pnlLoopBi2c.Enabled = False
            grpLoopBI2CMultiVRConfig.Enabled = False
        End If
        UpdateWriteButtonText()
    End Sub

    Private Sub LoopACheckSVIDEmulationState()

        ' The controls that are enabled or disabled together with loop A's I2C write option;
        ' pnlLoopAi2c is in this list and is also set directly by the calling handler.
        Dim lstControls As New List(Of Control) From {pnlLoopAi2c, cboLoopAI2CSlewRateSlow, PanelcboLoopAI2CVoutMax, cboLoopAI2CVoutMax, _
            cboLoopAI2CPowerState, nudLoopAI2CVidOffset, cboLoopAAllCallAct, cboLoopAPhshedAct, _
            cboLoopANegvrenAct, cboLoopASetVid0v, cboLoopALockVid, cboLoopAb2FastPsysLoopUses, cboLoopAb3FastPsysLoopUses, txtLoopAActualPinAlert}

        CheckLoopASVIDEmulationState(chkLoopAI2CEnabledWrite, lstControls)
    End Sub

    Private Sub LoopBCheckSVIDEmulationState()

        Dim lstControls As New List(Of Control) From {pnlLoopBi2c, cboLoopBI2CSlewRateSlow, PanelcboLoopBI2CVoutMax, cboLoopBI2CVoutMax, cboLoopBI2CPowerState, _
            nudLoopBI2CVIDOffset, cboLoopBAllCallAct, cboLoopBPhshedAct, cboLoopBNegvrenAct, _
            cboLoopBSetVid0v, cboLoopBLockVid, cboLoopBb2FastPsysLoopUses, cboLoopBb3FastPsysLoopUses, txtLoopBActualPin}

        CheckLoopBSVIDEmulationState(chkLoopBI2CEnabledWrite, lstControls)
    End Sub

    ''' <summary>
    ''' Sets the loop A write flag from the checkbox. When checked, each control is enabled and then
    ''' refreshed through RefreshForm. When unchecked, every control is disabled first, and then
    ''' each one's error is cleared, so no error marker remains on a control that can no longer be
    ''' edited.
    ''' </summary>
    Private Sub CheckLoopASVIDEmulationState(ByRef sender As CheckBox, ByVal lstControls As List(Of Control))
        If sender.Checked Then
            bIsLoopAWriteFuncEnabledInSVIDEmulator = True
            For Each control In lstControls
                control.Enabled = True
                RefreshForm(control)
            Next
        Else
            bIsLoopAWriteFuncEnabledInSVIDEmulator = False
            For Each control In lstControls
                control.Enabled = False
            Next

            For Each control In lstControls
                SetError(control, "")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the method above, using the loop B write flag and the same enable,
    ''' refresh and error-clearing order.
    ''' </summary>
    Private Sub CheckLoopBSVIDEmulationState(ByRef sender As CheckBox, ByVal lstControls As List(Of Control))
        If sender.Checked Then
            bIsLoopBWriteFuncEnabledInSVIDEmulator = True
            For Each control In lstControls
                control.Enabled = True
                RefreshForm(control)
            Next
        Else
            bIsLoopBWriteFuncEnabledInSVIDEmulator = False
            For Each control In lstControls
                control.Enabled = False
            Next

            For Each control In lstControls
                SetError(control, "")
            Next
        End If
    End Sub

#End Region

#Region "State Table 60.2.9"

    ''' <summary>
    ''' There is no Handles clause here, so this runs only if it is wired elsewhere. Like the other
    ''' checkbox handlers, it waits for FormLoaded.
    ''' </summary>
    Private Sub chkVbootWhenVADDRGND_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If FormLoaded = False Then Exit Sub
        UpdateWriteButtonText()
    End Sub

#End Region

#Region "State Table 60.2.18"

#End Region

#Region "State Table 60.2.19"

    '02.19 - PSYS
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Never added.
        LaunchHelpFile(SequoiaHelpDocuments.SVID)
    End Sub

#End Region

#Region "State Table 60.2"

    ''' <summary>
    ''' Builds the SVID tab's register set for both loops plus the PSYS registers and reads it in
    ''' one ReadRegisterList call for the selected group and device, returning that call's result.
    ''' Several registers, such as the WP_SLEW and MULT_VR_CONF entries, are listed more than once
    ''' and are passed as listed.
    ''' </summary>
    Private Function ReadSvidRegisters() As Integer
        'Read in all the Registers for the SVID tab at once and store their values for validation    
        'To improve performance, please remove any registers in this list that don't appear on this tab or 
        'don't appear as an option to write
        Dim lstAllRegisters() = New RegisterClass() {Sequoia.LP0_VID_SETTING, Sequoia.LP0_DVID_SR_SLOW_SEL, _
            Sequoia.LP0_VOUT_MAX, _
            Sequoia.LP0_PWR_STATE, _
            Sequoia.LP0_OFFSET, _
            Sequoia.LP0_ALLCALL_ACT, _
            Sequoia.LP0_PHSHED_ACT, Sequoia.LP0_NEGVREN_ACT, Sequoia.LP0_MULT_VR_CONF, Sequoia.LP0_MULT_VR_CONF, _
            Sequoia.LP0_WP0, Sequoia.LP0_WP_SLEW_0, Sequoia.LP0_WP_SLEW_0, _
            Sequoia.LP0_WP1, Sequoia.LP0_WP_SLEW_0, Sequoia.LP0_WP_SLEW_0, _
            Sequoia.LP0_WP2, Sequoia.LP0_WP_SLEW_1, Sequoia.LP0_WP_SLEW_1, _
            Sequoia.LP0_WP3, Sequoia.LP0_WP_SLEW_1, Sequoia.LP0_WP_SLEW_1, _
            Sequoia.LP0_WP4, Sequoia.LP0_WP_SLEW_2, Sequoia.LP0_WP_SLEW_2, _
            Sequoia.LP0_WP5, Sequoia.LP0_WP_SLEW_2, Sequoia.LP0_WP_SLEW_2, _
            Sequoia.LP0_WP6, Sequoia.LP0_WP_SLEW_3, Sequoia.LP0_WP_SLEW_3, _
            Sequoia.LP0_WP7, Sequoia.LP0_WP_SLEW_3, Sequoia.LP0_WP_SLEW_3, _
            Sequoia.LP0_WP_SLEW_TT, Sequoia.LP1_VID_SETTING, Sequoia.LP1_DVID_SR_SLOW_SEL, Sequoia.LP1_VOUT_MAX, Sequoia.LP1_PWR_STATE, Sequoia.LP1_OFFSET, _
            Sequoia.LP1_ALLCALL_ACT, Sequoia.LP1_PHSHED_ACT, Sequoia.LP1_NEGVREN_ACT, Sequoia.LP1_MULT_VR_CONF, Sequoia.LP1_MULT_VR_CONF, _
            Sequoia.LP1_WP0, Sequoia.LP1_WP_SLEW_0, Sequoia.LP1_WP_SLEW_0, _
            Sequoia.LP1_WP1, Sequoia.LP1_WP_SLEW_0, Sequoia.LP1_WP_SLEW_0, _
            Sequoia.LP1_WP2, Sequoia.LP1_WP_SLEW_1, Sequoia.LP1_WP_SLEW_1, _
            Sequoia.LP1_WP3, Sequoia.LP1_WP_SLEW_1, Sequoia.LP1_WP_SLEW_1, _
            Sequoia.LP1_WP4, Sequoia.LP1_WP_SLEW_2, Sequoia.LP1_WP_SLEW_2, _
            Sequoia.LP1_WP5, Sequoia.LP1_WP_SLEW_2, Sequoia.LP1_WP_SLEW_2, _
            Sequoia.LP1_WP6, Sequoia.LP1_WP_SLEW_3, Sequoia.LP1_WP_SLEW_3, _
            Sequoia.LP1_WP7, Sequoia.LP1_WP_SLEW_3, Sequoia.LP1_WP_SLEW_3, _
            Sequoia.LP1_WP_SLEW_TT, Sequoia.LP3_PSYS_CR_LVL_H, Sequoia.LP3_PSYS_CR_LVL_L, Sequoia.LP3_PSYS_W1_LVL_H, Sequoia.LP3_PSYS_W1_LVL_L, _
            Sequoia.LP3_PSYS_W2_LVL_H, Sequoia.LP3_PSYS_W2_LVL_L, Sequoia.LP3_PSYS_WARN1_CNT, Sequoia.LP3_PSYS_WARN2_CNT, Sequoia.LP3_PSYSC_DBC_SET, Sequoia.LP3_PSYSC_DBC_CLR}

        ' ReadRegisterList is given a List built from the array, in the same order and with the
        ' repeated entries kept.
        Dim lstConstRegisters As New List(Of RegisterClass)
        For Each reg As RegisterClass In lstAllRegisters
            lstConstRegisters.Add(reg)
        Next

        Return ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstConstRegisters)
    End Function

    Private Sub chkLoopAWpEnableWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkLoopBWpEnableWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' The PSYS panel's enabled state simply follows the checkbox.
    ''' </summary>
    Private Sub chkPsysEnableWrite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPsysEnableWrite.CheckedChanged
        If chkPsysEnableWrite.Checked = True Then
            pnlPsys.Enabled = True
        Else
            pnlPsys.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the support-selection error only when an item is chosen; with -1, neither the error
    ''' nor the layout changes. Only VR14 (index 0) labels the slope with both 23h and 36h and turns
    ''' notes 3 to 5 on. Index 1 shows the VR13HC group without hiding the IMVP9 group, and index 2
    ''' hides VR14 and VR13HC but leaves the IMVP9 group as it was.
    ''' </summary>
    Private Sub Table_60_21()
        If cboLoopASvidSupport.SelectedIndex <> -1 Then SetError(cboLoopASvidSupport.Parent, "")
        Select Case cboLoopASvidSupport.SelectedIndex
            Case 0 'VR14
                lblLoopALoadlineSlope.Text = "Loadline Slope (23h, 36h)"
                LoopAHideVR13HCGroup()
                LoopAHideIMVP9Group()
                LoopAShowVR14Group()
                Note3LoopA(True)
                Note4LoopA(True)
                Note5LoopA(True)
            Case 1 'VR13
                lblLoopALoadlineSlope.Text = "Loadline Slope (23h)"
                LoopAHideVR14Group()
                LoopAShowVR13HCGroup()
                Note3LoopA(False)
                Note4LoopA(False)
                Note5LoopA(False)
            Case 2 'VR13.0
                lblLoopALoadlineSlope.Text = "Loadline Slope (23h)"
                LoopAHideVR14Group()
                LoopAHideVR13HCGroup()
                Note3LoopA(False)
                Note4LoopA(False)
                Note5LoopA(False)
            Case 3 'IMVP9
                lblLoopALoadlineSlope.Text = "Loadline Slope (23h)"
                LoopAHideVR14Group()
                LoopAHideVR13HCGroup()
                LoopAShowIMVP9Group()
                Note3LoopA(False)
                Note4LoopA(False)
                Note5LoopA(False)
        End Select
    End Sub

    ''' <summary>
    ''' Loop B mirror of Table_60_21, using the same index-to-group rules, including which groups
    ''' each case leaves untouched.
    ''' </summary>
    Private Sub Table_60_1_21()
        If cboLoopBSvidSupport.SelectedIndex <> -1 Then SetError(cboLoopBSvidSupport.Parent, "")
        Select Case cboLoopBSvidSupport.SelectedIndex
            Case 0 'VR14
                lblLoopBLoadlineSlope.Text = "Loadline Slope (23h, 36h)"
                LoopBHideVR13HCGroup()
                LoopBHideIMVP9Group()
                LoopBShowVR14Group()
                Note3LoopB(True)
                Note4LoopB(True)
                Note5LoopB(True)
            Case 1 'VR13
                lblLoopBLoadlineSlope.Text = "Loadline Slope (23h)"
                LoopBHideVR14Group()
                LoopBShowVR13HCGroup()
                Note3LoopB(False)
                Note4LoopB(False)
                Note5LoopB(False)
            Case 2 'NA
                lblLoopBLoadlineSlope.Text = "Loadline Slope (23h)"
                LoopBHideVR14Group()
                LoopBHideVR13HCGroup()
                Note3LoopB(False)
                Note4LoopB(False)
                Note5LoopB(False)
            Case 3 'IMVP9
                lblLoopBLoadlineSlope.Text = "Loadline Slope (23h)"
                LoopBHideVR14Group()
                LoopBHideVR13HCGroup()
                LoopBShowIMVP9Group()
                Note3LoopB(False)
                Note4LoopB(False)
                Note5LoopB(False)
        End Select
    End Sub

    ''' <summary>
    ''' With support index 1, the displayed actual IccMax is the base value plus the adder; for
    ''' example, 100 + 20 shows 120. Any other index shows the base value alone, and the adder is
    ''' ignored.
    ''' </summary>
    Private Sub Action_60_22()
        'manually handle this situation since the adder doesn't exist in any register,
        'but we need to provide the end user with the final value of Iccmax.
        If cboLoopASvidSupport.SelectedIndex = 1 Then
            txtLoopAActualIccMax.Text = nudLoopAIccMax.Value + nudLoopAIccMaxAdd.Value
        Else
            txtLoopAActualIccMax.Text = nudLoopAIccMax.Value
        End If
    End Sub

#End Region

End Class
