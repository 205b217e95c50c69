' Presents and edits current-sense settings for the two control loops of the selected SierraB
' device, with up to eight phase rows for Loop A and up to four for Loop B. RefreshForm loads
' register values and per-device Board settings into the controls. It hides rows beyond each
' loop's phase count and removes the Loop B tab when that loop has no phases. The value-change
' handlers act only once FormLoaded is set. They recompute dependent results through the Action_26
' routines and add an asterisk to the write button to show that edits are pending.
' BuildControlDictionary keys register descriptors by control Name, so the register behind a
' control can be found from its Name.
Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

#Region " Controls "
#End Region

#Region " Fields "
    ''' <summary>
    ''' Keyed by the control's Name string. Dictionary.Add throws ArgumentException on a repeated
    ''' key, so BuildControlDictionary can fill this only once per form instance.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False while controls are being populated, so the value-change handlers ignore
    ''' programmatic updates and do not mark the form as edited.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Copies of the global selection taken at the start of each RefreshForm. Every register read
    ''' and Board lookup during that refresh uses these two indices.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' A VB array declaration gives the upper bound, so (7) holds eight elements, one per Loop A
    ''' phase row, and (3) holds four. RefreshForm indexes these arrays by phase number minus one.
    ''' </summary>
    Private lblLoopACalIoffsetUnit(7) As Label
    Private lblLoopAIOffsetUnit(7) As Label
    Private txtLoopACalIoffset(7) As TextBox
    Private txtLoopACalGain(7) As TextBox
    Private txtLoopATotalPS(3) As TextBox
    Private nudLoopAIoffset(7) As NumericUpDown
    Private nudLoopAGain(7) As NumericUpDown
    Private chkLoopAUpdate(3) As CheckBox
    Private nudLoopATotalPS(3) As NumericUpDown
    Private chkLoopAPh(7) As CheckBox
    Private txtLoopAIoffset(7) As TextBox
    Private txtLoopAGain(7) As TextBox

    ''' <summary>
    ''' The Loop B arrays hold four rows each, which matches the 1-to-4 range RefreshForm walks for
    ''' this loop.
    ''' </summary>
    Private chkLoopBPh(3) As CheckBox
    Private lblLoopBCalIoffsetUnit(3) As Label
    Private lblLoopBIoffsetUnit(3) As Label
    Private txtLoopBIoffset(3) As TextBox
    Private txtLoopBGain(3) As TextBox
    Private txtLoopBCalIoffset(3) As TextBox
    Private txtLoopBCalGain(3) As TextBox
    Private txtLoopBTotalPS(3) As TextBox
    Private nudLoopBIoffset(3) As NumericUpDown
    Private nudLoopBGain(3) As NumericUpDown
    Private chkLoopBUpdate(3) As CheckBox
    Private nudLoopBTotalPS(3) As NumericUpDown

#End Region

#Region " Properties "

    ''' <summary>
    ''' WithEvents lets this form attach Handles clauses to events raised by the main form. The
    ''' field is set to frmMain when the instance is constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

#End Region

#Region " Constructor "

    ''' <summary>
    ''' LoopNumber picks which top-level tab opens first and defaults to the first tab.
    ''' </summary>
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent() 'This call cannot be added anywhere else

        ' Must follow InitializeComponent, because tbcTopLevel is created there.
        SetTopLevelTab(LoopNumber)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Selects a tab by zero-based index. For example, 1 picks the second tab, which is Loop B
    ''' whenever that tab is present, because RefreshForm re-inserts it at index 1.
    ''' </summary>
    Public Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' Registers each Loop A and Loop B control by Name against the register descriptor it edits.
    ''' The Loop A nonlinear knee and gain registers have separate _LP1 counterparts for Loop B,
    ''' while the per-phase offset and gain entries share the CHn registers.
    ''' </summary>
    Private Sub BuildControlDictionary()

        '  Select the appropriate register info class
        '  Loop A
        ControlDictionary.Add(cboLoopACurrentSenseType.Name, SierraBRegisterModule.SierraB.LP0_DCR_MODE)
        ControlDictionary.Add(cboLoopAPowerStage.Name, SierraBRegisterModule.SierraB.LP0_TRAVELER)
        ControlDictionary.Add(nudLoopAIsenGainTC.Name, SierraBRegisterModule.SierraB.LP0_DCR_TCOMP)
        ControlDictionary.Add(nudLoopACondition.Name, SierraBRegisterModule.SierraB.DR_NL_KNEE)
        ControlDictionary.Add(nudLoopAGainAdjust.Name, SierraBRegisterModule.SierraB.DR_NL_GAIN)
        ControlDictionary.Add(nudLoopAVoutGainAdjust.Name, SierraBRegisterModule.SierraB.LP0_APC_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopAVoutIoffsetAdjust.Name, SierraBRegisterModule.SierraB.LP0_IOFFSET_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopAPositionAdjust.Name, SierraBRegisterModule.SierraB.LP0_PWMCNT_ADJ)

        ControlDictionary.Add(nudLoopAIOffset1.Name, SierraBRegisterModule.SierraB.CH1_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset2.Name, SierraBRegisterModule.SierraB.CH2_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset3.Name, SierraBRegisterModule.SierraB.CH3_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset4.Name, SierraBRegisterModule.SierraB.CH4_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset5.Name, SierraBRegisterModule.SierraB.CH5_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset6.Name, SierraBRegisterModule.SierraB.CH6_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset7.Name, SierraBRegisterModule.SierraB.CH7_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset8.Name, SierraBRegisterModule.SierraB.CH8_IOFFSET)


        ControlDictionary.Add(nudLoopAGain1.Name, SierraBRegisterModule.SierraB.CH1_APC)
        ControlDictionary.Add(nudLoopAGain2.Name, SierraBRegisterModule.SierraB.CH2_APC)
        ControlDictionary.Add(nudLoopAGain3.Name, SierraBRegisterModule.SierraB.CH3_APC)
        ControlDictionary.Add(nudLoopAGain4.Name, SierraBRegisterModule.SierraB.CH4_APC)
        ControlDictionary.Add(nudLoopAGain5.Name, SierraBRegisterModule.SierraB.CH5_APC)
        ControlDictionary.Add(nudLoopAGain6.Name, SierraBRegisterModule.SierraB.CH6_APC)
        ControlDictionary.Add(nudLoopAGain7.Name, SierraBRegisterModule.SierraB.CH7_APC)
        ControlDictionary.Add(nudLoopAGain8.Name, SierraBRegisterModule.SierraB.CH8_APC)

        ControlDictionary.Add(nudLoopATotalPS0.Name, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS0)
        ControlDictionary.Add(nudLoopATotalPS1.Name, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS1)
        ControlDictionary.Add(nudLoopATotalPS2.Name, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS2)
        ControlDictionary.Add(nudLoopATotalPS3.Name, SierraBRegisterModule.SierraB.LP0_IOFFSET_PS3)


        'Loop B
        ControlDictionary.Add(cboLoopBCurrentSenseType.Name, SierraBRegisterModule.SierraB.LP1_DCR_MODE)
        ControlDictionary.Add(cboLoopBPowerStage.Name, SierraBRegisterModule.SierraB.LP1_TRAVELER)
        ControlDictionary.Add(nudLoopBIsenGainTC.Name, SierraBRegisterModule.SierraB.LP1_DCR_TCOMP)

        ControlDictionary.Add(nudLoopBTotalPS0.Name, SierraBRegisterModule.SierraB.LP1_IOFFSET_PS0)
        ControlDictionary.Add(nudLoopBTotalPS1.Name, SierraBRegisterModule.SierraB.LP1_IOFFSET_PS1)
        ControlDictionary.Add(nudLoopBTotalPS2.Name, SierraBRegisterModule.SierraB.LP1_IOFFSET_PS2)
        ControlDictionary.Add(nudLoopBTotalPS3.Name, SierraBRegisterModule.SierraB.LP1_IOFFSET_PS3)

        ControlDictionary.Add(nudLoopBCondition.Name, SierraBRegisterModule.SierraB.DR_NL_KNEE_LP1)
        ControlDictionary.Add(nudLoopBGainAdjust.Name, SierraBRegisterModule.SierraB.DR_NL_GAIN_LP1)
        ControlDictionary.Add(nudLoopBVoutGainAdjust.Name, SierraBRegisterModule.SierraB.LP1_APC_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopBVoutIoffsetAdjust.Name, SierraBRegisterModule.SierraB.LP1_IOFFSET_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopBPositionAdjust.Name, SierraBRegisterModule.SierraB.LP1_PWMCNT_ADJ)

        ' Loop B's third and fourth per-phase controls map to channel 6 and channel 5
        ' respectively, so Loop B row 3 edits CH6 and row 4 edits CH5.
        ControlDictionary.Add(nudLoopBIoffset3.Name, SierraBRegisterModule.SierraB.CH6_IOFFSET)
        ControlDictionary.Add(nudLoopBIoffset4.Name, SierraBRegisterModule.SierraB.CH5_IOFFSET)

        ControlDictionary.Add(nudLoopBGain3.Name, SierraBRegisterModule.SierraB.CH6_APC)
        ControlDictionary.Add(nudLoopBGain4.Name, SierraBRegisterModule.SierraB.CH5_APC)

    End Sub

    ''' <summary>
    ''' Shared handler for plain numeric inputs that only flags unsaved edits. nudLoopAIsenGainTC
    ''' and nudLoopBIsenGainTC are also listed on dedicated handlers, so a change to either one runs
    ''' both handlers.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles nudLoopACondition.ValueChanged, nudLoopAGainAdjust.ValueChanged, _
        nudLoopAPS0IOffset.ValueChanged, nudLoopAPS1IOffset.ValueChanged, nudLoopAPS2IOffset.ValueChanged, _
        nudLoopAPS3IOffset.ValueChanged, nudLoopAIsenGainTC.ValueChanged, _
        nudLoopBIsenGainTC.ValueChanged, nudLoopBPS0IOffset.ValueChanged, nudLoopBPS1IOffset.ValueChanged, _
        nudLoopBPS2IOffset.ValueChanged, nudLoopBPS3IOffset.ValueChanged, _
        nudLoopAVoutIoffsetAdjust.ValueChanged, nudLoopAVoutGainAdjust.ValueChanged, _
        nudLoopAPositionAdjust.ValueChanged, nudLoopBVoutIoffsetAdjust.ValueChanged, nudLoopBVoutGainAdjust.ValueChanged, _
        nudLoopBPositionAdjust.ValueChanged, nudLoopBGainAdjust.ValueChanged, nudLoopBCondition.ValueChanged, _
        nudLoopAIOffset1.ValueChanged, nudLoopAIOffset2.ValueChanged, nudLoopAIOffset3.ValueChanged, nudLoopAIOffset4.ValueChanged, _
        nudLoopAIOffset5.ValueChanged, nudLoopAIOffset6.ValueChanged, nudLoopAIOffset7.ValueChanged, nudLoopAIOffset8.ValueChanged, _
        nudLoopBIoffset1.ValueChanged, nudLoopBIoffset3.ValueChanged, nudLoopBIoffset4.ValueChanged


        '  Disable until writeing back to the device
        If FormLoaded Then
            ' The trailing asterisk marks edits not yet written. RefreshForm restores the text
            ' without it.
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' A zero gain is rejected with an error marker and no recalculation. Any other value clears
    ''' the marker, reruns Action_26_11 and then Action_26_5, and flags the edit.
    ''' </summary>
    Private Sub nudLoopAIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGain.ValueChanged

        '  Disable until writeing back to the device
        If FormLoaded Then
            If nudLoopAIsenGain.Value = 0 Then
                SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopAIsenGain, "")
                Action_26_11()
                Action_26_5()
                btnWrite.Text = "Write to device*"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loop B twin of the Loop A gain handler. It calls the _1 variants of the same actions in the
    ''' same order.
    ''' </summary>
    Private Sub nudLoopBIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGain.ValueChanged

        '  Disable until writeing back to the device
        If FormLoaded Then
            If nudLoopBIsenGain.Value = 0 Then
                SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopBIsenGain, "")
                Action_26_1_11()
                Action_26_1_5()
                btnWrite.Text = "Write to device*"
            End If
        End If

    End Sub

    ''' <summary>
    ''' A change here reruns only Action_26_5, whereas a gain change also runs Action_26_11 first.
    ''' </summary>
    Private Sub nudnudLoopAIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGainTC.ValueChanged

        '  Disable until writeing back to the device
        If FormLoaded Then
                Action_26_5()
                btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Loop B counterpart, rerunning only Action_26_1_5.
    ''' </summary>
    Private Sub nudnudLoopBIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGainTC.ValueChanged

        '  Disable until writeing back to the device
        If FormLoaded Then
                Action_26_1_5()
                btnWrite.Text = "Write to device*"

        End If

    End Sub


    ''' <summary>
    ''' When the user leaves a numeric box whose text was cleared, the displayed text is refilled
    ''' from Value, so the box does not stay blank.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles nudLoopACondition.Leave, nudLoopAGainAdjust.Leave, _
        nudLoopAPS0IOffset.Leave, nudLoopAPS1IOffset.Leave, nudLoopAPS2IOffset.Leave, _
        nudLoopAPS3IOffset.Leave, nudLoopAIsenGain.Leave, nudLoopAIsenGainTC.Leave, _
        nudLoopBIsenGainTC.Leave, nudLoopBPS0IOffset.Leave, nudLoopBPS1IOffset.Leave, _
        nudLoopBPS2IOffset.Leave, nudLoopBPS3IOffset.Leave, nudLoopBIsenGain.Leave, _
        nudLoopAVoutIoffsetAdjust.Leave, nudLoopAVoutGainAdjust.Leave, _
        nudLoopBVoutIoffsetAdjust.Leave, nudLoopBVoutGainAdjust.Leave, nudLoopAPositionAdjust.Leave, nudLoopBPositionAdjust.Leave, nudLoopBGainAdjust.Leave, _
        nudLoopBCondition.Leave, nudLoopAIOffset5.Leave, nudLoopAIOffset6.Leave, nudLoopAIOffset7.Leave, nudLoopAIOffset8.Leave, _
        nudLoopAIOffset2.Leave, nudLoopAIOffset3.Leave, nudLoopAIOffset4.Leave, nudLoopAIOffset1.Leave, _
        nudLoopBIoffset3.Leave, nudLoopBIoffset4.Leave, nudLoopBIoffset1.Leave, nudLoopBIoffset2.Leave


        Dim current As NumericUpDown = CType(sender, NumericUpDown)

        ' Item(1) is used as the editable text part of the NumericUpDown's child controls. An
        ' empty string there means the user erased the entry while Value still holds the last
        ' accepted number.
        If current.Controls.Item(1).Text = "" Then
            ' The format string is "0." plus one zero per decimal place. With DecimalPlaces = 2 it
            ' becomes "0.00", so a Value of 1.5 displays as "1.50".
            current.Controls.Item(1).Text = Format(current.Value, "0.".PadRight(current.DecimalPlaces + 2, "0"c))
        End If

    End Sub

    ''' <summary>
    ''' Toggling the Rc option reruns Action_26_7 and then Action_26_11 before flagging the edit.
    ''' </summary>
    Private Sub chkLoopAUseRc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAUseRc.CheckedChanged

        '  Disable until writing back to the device

        If FormLoaded Then
                Action_26_7()
                Action_26_11()
                btnWrite.Text = "Write to device*"


        End If

    End Sub

    ''' <summary>
    ''' Loop B counterpart, calling Action_26_1_7 and then Action_26_1_11.
    ''' </summary>
    Private Sub chkLoopBUseRc_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBUseRc.CheckedChanged

        '  Disable until writing back to the device

        If FormLoaded Then
                Action_26_1_7()
                Action_26_1_11()
                btnWrite.Text = "Write to device*"


        End If

    End Sub

    ''' <summary>
    ''' Reloads the whole form from the selected device. The phase counts decide which rows and tabs
    ''' show, and the Board settings fill the resistor and mismatch inputs. The current-sense mode
    ''' fixes the power-stage choices. Each tab's controls are refreshed before the derived Action
    ''' values are recomputed. An exception anywhere ends the refresh at that point with no message.
    ''' </summary>
    Private Sub RefreshForm()
        Dim loopANumIoffset As Integer
        Dim loopANumApc(7) As NumericUpDown
        Dim loopANumPipIsen(3) As NumericUpDown
        Dim loopACalIoffset(7) As Label
        Dim loopANumCalPips(3) As Label
        Dim loopAIoffset(7) As Label
        Dim loopANumPips(3) As Label
        Dim loopBNumIoffset As Integer

        Try
            ' An index of -1 means no device is selected, so the form is left as it is.
            SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
            SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
            If SelectedDeviceIndex = -1 Then
                Exit Sub
            End If
            ' LP0_NPH_MAX and LP1_NPH_MAX are used as the number of active phase rows for each
            ' loop.
            loopANumIoffset = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
            loopBNumIoffset = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

            ' With Use8BitAddress the stored address is doubled, so an address of 0x30 shows as
            ' 0x60. PadLeft keeps at least two hex digits, turning 5 into 05.
            If Use8BitAddress Then
                Me.Text = "Current Sense - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Current Sense - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
            ' When Loop B has no phases, its tab is removed and its calibration group is disabled.
            ' The tab count check (three tabs with Loop B, two without) stops the tab from being
            ' removed or inserted twice across refreshes.
            If UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX) = 0 Then
                If tbcTopLevel.TabPages.Count = 3 Then
                    tbcTopLevel.TabPages.Remove(tabLoopB)
                End If
                grpLoopBCal.Enabled = False
            Else
                If tbcTopLevel.TabPages.Count = 2 Then
                    ' Inserting at index 1 places Loop B directly after the first tab.
                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If
                grpLoopBCal.Enabled = True
            End If

            ' Shows rows 1 to N and then hides rows N+1 to 8. For example, a phase count of 5
            ' shows array slots 0 to 4 and hides slots 5 to 7. A count of 0 skips the first loop
            ' and hides all eight rows.
            For I As Integer = 1 To loopANumIoffset
                nudLoopAIoffset(I - 1).Visible = True
                nudLoopAGain(I - 1).Visible = True
                txtLoopACalIoffset(I - 1).Visible = True
                txtLoopACalGain(I - 1).Visible = True
                lblLoopACalIoffsetUnit(I - 1).Visible = True
                lblLoopAIOffsetUnit(I - 1).Visible = True
                chkLoopAPh(I - 1).Visible = True
            Next
            For I As Integer = loopANumIoffset + 1 To 8
                nudLoopAIoffset(I - 1).Visible = False
                nudLoopAGain(I - 1).Visible = False
                txtLoopACalIoffset(I - 1).Visible = False
                txtLoopACalGain(I - 1).Visible = False
                lblLoopACalIoffsetUnit(I - 1).Visible = False
                lblLoopAIOffsetUnit(I - 1).Visible = False
                chkLoopAPh(I - 1).Visible = False
            Next
            ' Same show-then-hide pass for Loop B over its four rows.
            For I As Integer = 1 To loopBNumIoffset
                nudLoopBIoffset(I - 1).Visible = True
                nudLoopBGain(I - 1).Visible = True
                txtLoopBCalIoffset(I - 1).Visible = True
                txtLoopBCalGain(I - 1).Visible = True
                lblLoopBCalIoffsetUnit(I - 1).Visible = True
                lblLoopBIoffsetUnit(I - 1).Visible = True
                chkLoopBPh(I - 1).Visible = True
            Next
            For I As Integer = loopBNumIoffset + 1 To 4
                nudLoopBIoffset(I - 1).Visible = False
                nudLoopBGain(I - 1).Visible = False
                txtLoopBCalIoffset(I - 1).Visible = False
                txtLoopBCalGain(I - 1).Visible = False
                lblLoopBCalIoffsetUnit(I - 1).Visible = False
                lblLoopBIoffsetUnit(I - 1).Visible = False
                chkLoopBPh(I - 1).Visible = False
            Next
            ' The Rc option, resistor values, Cb selection and mismatch come from the Board model,
            ' not from device registers.
            chkLoopAUseRc.Checked = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAUseRc
            SetValue(nudLoopARb, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARb)
            SetValue(nudLoopARc, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc)
            cboLoopACb.SelectedIndex = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb
            SetValue(nudLoopAMismatch, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMismatch)
            chkLoopBUseRc.Checked = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBUseRc
            SetValue(nudLoopBRb, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRb)
            SetValue(nudLoopBRc, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc)
            cboLoopBCb.SelectedIndex = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb
            SetValue(nudLoopBMismatch, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMismatch)


            ' After loading, Loop A's stored Rc is kept only while the Rc option is checked.
            ' Otherwise it is set to zero in the Board model.
            If chkLoopAUseRc.Checked Then
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = CSng(nudLoopARc.Value)
            Else
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = 0
            End If

            ' A DCR_MODE of 1 gives a two-entry power-stage list and selects sense type index 0.
            ' Any other value gives the three-entry list and selects index 1. Each list is cleared
            ' first, so repeated refreshes do not stack entries.
            Dim dcr_mode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DCR_MODE)
            Dim dcr_mode_LP1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DCR_MODE)
            Dim traveler As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TRAVELER)
            Dim traveler_LP1 As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_TRAVELER)
            If dcr_mode = 1 Then
                cboLoopAPowerStage.Items.Clear()
                cboLoopAPowerStage.Items.Add("N/A (DCR)")
                cboLoopAPowerStage.Items.Add("N/A (Sense Resistor)")
                cboLoopACurrentSenseType.SelectedIndex = 0
            Else
                cboLoopAPowerStage.Items.Clear()
                cboLoopAPowerStage.Items.Add("Traveler/Voyager")
                cboLoopAPowerStage.Items.Add("Big Rock")
                cboLoopAPowerStage.Items.Add("Sapphire/Denali")
                cboLoopACurrentSenseType.SelectedIndex = 1
            End If
            If dcr_mode_LP1 = 1 Then
                cboLoopBPowerStage.Items.Clear()
                cboLoopBPowerStage.Items.Add("N/A (DCR)")
                cboLoopBPowerStage.Items.Add("N/A (Sense Resistor)")
                cboLoopBCurrentSenseType.SelectedIndex = 0
            Else
                cboLoopBPowerStage.Items.Clear()
                cboLoopBPowerStage.Items.Add("Traveler/Voyager")
                cboLoopBPowerStage.Items.Add("Big Rock")
                cboLoopBPowerStage.Items.Add("Sapphire/Denali")
                cboLoopBCurrentSenseType.SelectedIndex = 1
            End If
            cboLoopACurrentSenseType.Enabled = True
            cboLoopBCurrentSenseType.Enabled = True

            ' Only the direct children of each tab page are passed to the RefreshForm overload
            ' that takes a control.
            For Each TP As TabPage In tbcTopLevel.TabPages
                For Each comp As Control In TP.Controls
                    RefreshForm(comp)
                Next
            Next
            ' Derived values are recomputed only after every input has been loaded, so they work
            ' from the refreshed data for both loops.
            Action_26_5()
            Action_26_6()
            Action_26_1_5()
            Action_26_1_6()
            ' The form now matches the device, so the unsaved-edit asterisk is dropped.
            btnWrite.Text = "Write to device"


        Catch ex As Exception

        End Try


    End Sub


#End Region

End Class
