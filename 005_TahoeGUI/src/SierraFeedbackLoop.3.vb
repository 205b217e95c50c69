' Presents and edits the feedback-loop settings of two loops, A and B, and checks what the user
' enters. Loop A's gain controls are tied to device register descriptors through ControlDictionary
' and checked against each descriptor's Min and Max. They are also converted between register
' indices and per-phase values using the scale factors from CalculateSF_SQRTN and CalculateSF_N.
' Pole, zero and gain entries can be turned into PID indices, and readouts such as the
' steady-state PID reduction and the startup slew rate are computed from register values read with
' the selected group and device indices. Most change handlers do nothing until FormLoaded is True;
' after that they redraw the loop A plot and append an asterisk to btnWrite's caption. Error and
' warning text lives in two error providers, and recursive helpers walk the control tree to
' position, clear, collect or detect it.
Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Group and device indices passed to every GetRegisterValue call here; both start at 0.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Field initializers run in declaration order, so frequencyPoints below is sized from this
    ''' value as 301 elements, indices 0 to 300; changing numOfPoints afterwards does not resize the
    ''' array.
    ''' </summary>
    Private numOfPoints As Integer = 301
    Private dtBodePlot As New DataTable
    Private frequencyPoints(numOfPoints - 1) As Single
    Private lstLoopAPhasePoints As New List(Of Single())
    Private lstLoopAGainPoints As New List(Of Single())
    Private lstLoopBPhasePoints As New List(Of Single())
    Private lstLoopBGainPoints As New List(Of Single())

    ''' <summary>
    ''' Each of these arrays is declared with upper bound 6, so it holds seven values, indices 0
    ''' through 6.
    ''' </summary>
    Private loopAgainMargin(6), loopAphaseMargin(6), loopAcrossFsw(6) As Single
    Private loopBgainMargin(6), loopBphaseMargin(6), loopBcrossFsw(6) As Single
    ''' <summary>
    ''' Plot-type codes 0 to 6; they are ordinary fields rather than constants, so code in the class
    ''' can reassign them.
    ''' </summary>
    Private BODETYPE_NONE As Integer = 0
    Private BODETYPE_OUTPUTMODEL As Integer = 1
    Private BODETYPE_LOOPGAIN_AVP As Integer = 2
    Private BODETYPE_LOOPGAIN_NOAVP As Integer = 3
    Private BODETYPE_COMPENSATOR As Integer = 4
    Private BODETYPE_ZOUT_AVP As Integer = 5
    Private BODETYPE_ZOUT_NOAVP As Integer = 6
    Private fswMin As Single = 1000
    Private fswMax As Single = 1000000
    ''' <summary>
    ''' Keyed by control Name and filled by BuildControlDictionary. Every NumericUpDown whose
    ''' ValueChanged reaches LoopAPid_ValueChanged must be in it, since the indexer throws
    ''' KeyNotFoundException for a missing name.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Starts False; until it becomes True, the guarded handlers skip redraws, recalculations and
    ''' the caption mark on btnWrite.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Walks the control tree and reports whether any control carries error text from
    ''' ErrorProvider1. Each TabPage gets its own subTabError flag and has its Tag reset to 0, then
    ''' set to 1 if anything beneath it has an error, so Tag marks exactly the pages with errors and
    ''' the caller's tabError is raised too. GroupBox contents feed the caller's flags directly. The
    ''' type test is exact, so subclasses of these containers and other containers such as a Panel
    ''' are tested as single controls and their children are not visited.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        If controlItem.GetType() = GetType(TabControl) Then
            Dim ctrlTab As TabControl = CType(controlItem, TabControl)
            For Each Tpp As TabPage In ctrlTab.TabPages
                Dim subTabError As Boolean = False
                Tpp.Tag = 0
                For Each item As Control In Tpp.Controls
                    CheckErrors(item, formError, subTabError)
                Next item
                If subTabError Then
                    Tpp.Tag = 1
                    tabError = True
                End If
            Next Tpp
        ElseIf controlItem.GetType() = GetType(GroupBox) Then
            Dim ctrlTab As GroupBox = CType(controlItem, GroupBox)
            For Each eachItem As Control In ctrlTab.Controls
                CheckErrors(eachItem, formError, tabError)
            Next eachItem
        Else
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives every control in the collection, and recursively all of its descendants, an icon
    ''' padding of 5 and middle-right icon alignment.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Clears both the error and the warning text on the control, then, when clearChildren is True,
    ''' does the same for every descendant depth-first. Application.DoEvents runs once per visited
    ''' control, so pending window messages, including other event handlers, can run in the middle
    ''' of the walk.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()
        If clearChildren AndAlso targetControl.HasChildren Then
            For Each c As Control In targetControl.Controls
                ClearMessages(c, clearChildren)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Appends the non-empty error text of each control to the caller's list, a parent before its
    ''' children, giving a depth-first order. Being Shared, it takes the provider as a parameter
    ''' instead of using ErrorProvider1.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim errorText As String
        For Each ctrl As Control In controls
            errorText = provider.GetError(ctrl)
            If errorText.Length > 0 Then errors.Add(errorText)
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub
    ''' <summary>
    ''' Thin wrappers: errors go to ErrorProvider1 and warnings to WarningProvider, and passing an
    ''' empty string clears the text.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
    ''' <summary>
    ''' InitializeComponent must run before SetTabSelection so that the tab controls exist;
    ''' LoopNumber defaults to the first top-level tab.
    ''' </summary>
    Sub New(Optional ByVal LoopNumber As Integer = 0)
        InitializeComponent()
        SetTabSelection(LoopNumber)
    End Sub

    ''' <summary>
    ''' Selects the top-level tab by LoopNumber and opens the third page, index 2, of both loop tab
    ''' controls whichever loop is chosen.
    ''' </summary>
    Public Sub SetTabSelection(ByVal LoopNumber As Integer)
        Me.tbcTopLevel.SelectedIndex = LoopNumber
        Me.tbcLoopA.SelectedIndex = 2
        Me.tbcLoopB.SelectedIndex = 2
    End Sub
    ''' <summary>
    ''' Maps each loop A control name to its LP0 register descriptor and each loop B control to the
    ''' matching LP1 descriptor. Dictionary.Add throws ArgumentException on a duplicate key, so
    ''' running this a second time on the same dictionary fails.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(txtLoopANph.Name, SierraRegisterModule.Sierra.LP0_NPH_MAX)
        ControlDictionary.Add(chkLoopAVinScaleEnable.Name, SierraRegisterModule.Sierra.LP0_PID_SCALE_VIN_EN)
        ControlDictionary.Add(cboLoopAPidScaling.Name, SierraRegisterModule.Sierra.LP0_PID_NPH_SCALE_STRENGTH)
        ControlDictionary.Add(nudLoopAIndexKpAVP.Name, SierraRegisterModule.Sierra.LP0_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKi.Name, SierraRegisterModule.Sierra.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKfp2.Name, SierraRegisterModule.Sierra.LP0_KFP2_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKfp1.Name, SierraRegisterModule.Sierra.LP0_KFP1_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKd.Name, SierraRegisterModule.Sierra.LP0_KD_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKp.Name, SierraRegisterModule.Sierra.LP0_KP_INDEX_1PH)
        ControlDictionary.Add(nudLoopAPidReduction.Name, SierraRegisterModule.Sierra.LP0_KPID_DELTA_SS)
        ControlDictionary.Add(nudLoopALbuck.Name, SierraRegisterModule.Sierra.LP0_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopAFeedForwardKp.Name, SierraRegisterModule.Sierra.LP0_KP_FF_LPF)
        ControlDictionary.Add(txtLoopBNph.Name, SierraRegisterModule.Sierra.LP1_NPH_MAX)
        ControlDictionary.Add(chkLoopBVinScaleEnable.Name, SierraRegisterModule.Sierra.LP1_PID_SCALE_VIN_EN)
        ControlDictionary.Add(cboLoopBPidScaling.Name, SierraRegisterModule.Sierra.LP1_PID_NPH_SCALE_STRENGTH)
        ControlDictionary.Add(nudLoopBIndexKpAvp.Name, SierraRegisterModule.Sierra.LP1_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKi.Name, SierraRegisterModule.Sierra.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKfp2.Name, SierraRegisterModule.Sierra.LP1_KFP2_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKfp1.Name, SierraRegisterModule.Sierra.LP1_KFP1_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKd.Name, SierraRegisterModule.Sierra.LP1_KD_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKp.Name, SierraRegisterModule.Sierra.LP1_KP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBPIDReduction.Name, SierraRegisterModule.Sierra.LP1_KPID_DELTA_SS)
        ControlDictionary.Add(nudLoopBLbuck.Name, SierraRegisterModule.Sierra.LP1_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopBFeedForwardKp.Name, SierraRegisterModule.Sierra.LP1_KP_FF_LPF)
    End Sub
    ''' <summary>
    ''' Converts the pole, zero and gain entries to PID indices, then redraws so the plot reflects
    ''' them.
    ''' </summary>
    Private Sub btnLoopAPolesToPID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopAPolesToPID.Click
        ConvertLoopAPZtoPID()
        RedrawLoopABodeplot()
    End Sub
    Private Sub btnLoopACopyToPID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopACopyToPID.Click
        'Prepare for calculation
        Dim nPh As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim KPInx As Integer = cboLoopAPidScaling.SelectedIndex
        Try
            'Write to register
            ' Every box is converted before any gain is set, so on a failure no gain changes and
            ' the user is told.
            Dim recKp As Integer = CInt(txtLoopARecKp.Text)
            Dim recKi As Integer = CInt(txtLoopARecKi.Text)
            Dim recKd As Integer = CInt(txtLoopARecKd.Text)
            Dim recKfp1 As Integer = CInt(txtLoopARecKfp1.Text)
            Dim recKfp2 As Integer = CInt(txtLoopARecKfp2.Text)
            Dim recKpAVP As Integer = CInt(txtLoopARecKpAVP.Text)
            ' The recommended boxes hold per-phase values; this applies the inverse of
            ' UpdateLoopAPidNph's readouts, adding the factor for Kp and Kd and subtracting it for
            ' Kfp1, Kfp2 and KpAVP, while Ki is copied unchanged. For example, if
            ' CalculateSF_SQRTN returned 3 and recKp were 10, the Kp index becomes 13, which
            ' UpdateLoopAPidNph shows again as 13 - 3 = 10.
            SetValue(nudLoopAIndexKp, recKp + CalculateSF_SQRTN(KPInx, nPh))
            SetValue(nudLoopAIndexKi, recKi)
            SetValue(nudLoopAIndexKd, recKd + CalculateSF_N(KPInx, nPh))
            SetValue(nudLoopAIndexKfp1, recKfp1 - CalculateSF_SQRTN(KPInx, nPh))
            SetValue(nudLoopAIndexKfp2, recKfp2 - CalculateSF_SQRTN(KPInx, nPh))
            SetValue(nudLoopAIndexKpAVP, recKpAVP - CalculateSF_SQRTN(KPInx, nPh))
        Catch ex As Exception
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub cboLoopAPlotType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPlotType.SelectedIndexChanged
        If FormLoaded Then RedrawLoopABodeplot()
    End Sub
    Private Sub cboLoopASelectedPhase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopASelectedPhase.SelectedIndexChanged
        If FormLoaded Then
            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            ' The limit is the LP0_NPH_MAX register value. A phase count above it is flagged but
            ' not blocked, because the limits and plot were already updated above. For example,
            ' with a limit of 4, picking the fifth entry gives 5 > 4 and shows "Highest selectable
            ' phase is 4".
            Dim tempNPHMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
            If cboLoopASelectedPhase.SelectedIndex + 1 > tempNPHMax Then
                SetError(cboLoopASelectedPhase, "Highest selectable phase is " & tempNPHMax)
            Else
                SetError(cboLoopASelectedPhase, "")
            End If
        End If
    End Sub
    Private Sub LoopAPid_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAIndexKp.ValueChanged, nudLoopAIndexKi.ValueChanged, nudLoopAIndexKd.ValueChanged, nudLoopAIndexKfp1.ValueChanged, nudLoopAIndexKfp2.ValueChanged, cboLoopAPidScaling.SelectedIndexChanged, nudLoopAIndexKpAVP.ValueChanged
        If FormLoaded Then
            ' Only NumericUpDown senders are range-checked; a change of cboLoopAPidScaling skips
            ' the lookup but still recalculates limits and redraws. The check uses the register
            ' descriptor's Min and Max, which are separate from the control's own Minimum and
            ' Maximum set in UpdateLoopAPidNph.
            If sender.GetType = GetType(NumericUpDown) Then
                Dim updwn As NumericUpDown = CType(sender, NumericUpDown)
                Dim regInfo = ControlDictionary(updwn.Name)
                If (Convert.ToSingle(updwn.Value) < regInfo.Min) Or (Convert.ToSingle(updwn.Value) > regInfo.Max) Then
                    SetError(updwn, "Invalid value. The valid range is from " & regInfo.Min & " to " & regInfo.Max & ".")
                Else
                    SetError(updwn, "")
                End If
            End If
            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            ' The caption gets its asterisk even when the value was just flagged as out of range.
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the steady-state readouts, which take their PID values from register contents
    ''' rather than from this tab's controls.
    ''' </summary>
    Private Sub nudLoopAPidReduction_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPidReduction.ValueChanged
        If FormLoaded Then
            UpdateLoopAPidReduction()
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub chkLoopAVinScaleEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAVinScaleEnable.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Total capacitance and effective ESR are recomputed on every change, even before FormLoaded
    ''' is True; only the redraw and the caption mark wait for it.
    ''' </summary>
    Private Sub LoopAModel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopABank1C.ValueChanged, nudLoopABank1Ncap.ValueChanged, nudLoopABank1Rc.ValueChanged, nudLoopABank2C.ValueChanged, nudLoopABank2Ncap.ValueChanged, nudLoopABank2Rc.ValueChanged, nudLoopABank3C.ValueChanged, nudLoopABank3Ncap.ValueChanged, nudLoopABank3Rc.ValueChanged, nudLoopABank4C.ValueChanged, nudLoopABank4Ncap.ValueChanged, nudLoopABank4RC.ValueChanged
        ' Total capacitance is the sum of C times Ncap over the four banks, e.g. 10 x 4 + 22 x 2 =
        ' 84 when banks 3 and 4 have a zero count.
        txtLoopACtotal.Text = (nudLoopABank1C.Value * nudLoopABank1Ncap.Value + nudLoopABank2C.Value * nudLoopABank2Ncap.Value + nudLoopABank3C.Value * nudLoopABank3Ncap.Value + nudLoopABank4C.Value * nudLoopABank4Ncap.Value).ToString
        ' A bank with zero capacitors has its C and Rc inputs disabled; it adds nothing to either
        ' total, because its terms are multiplied or divided by a zero count.
        If nudLoopABank1Ncap.Value = 0 Then
            nudLoopABank1C.Enabled = False
            nudLoopABank1Rc.Enabled = False
        Else
            nudLoopABank1C.Enabled = True
            nudLoopABank1Rc.Enabled = True
        End If
        If nudLoopABank2Ncap.Value = 0 Then
            nudLoopABank2C.Enabled = False
            nudLoopABank2Rc.Enabled = False
        Else
            nudLoopABank2C.Enabled = True
            nudLoopABank2Rc.Enabled = True
        End If
        If nudLoopABank3Ncap.Value = 0 Then
            nudLoopABank3C.Enabled = False
            nudLoopABank3Rc.Enabled = False
        Else
            nudLoopABank3C.Enabled = True
            nudLoopABank3Rc.Enabled = True
        End If

        If nudLoopABank4Ncap.Value = 0 Then
            nudLoopABank4C.Enabled = False
            nudLoopABank4RC.Enabled = False
        Else
            nudLoopABank4C.Enabled = True
            nudLoopABank4RC.Enabled = True
        End If
        Dim ESR1 As Single
        Dim ESR2 As Single
        Dim ESR3 As Single
        Dim ESR4 As Single
        ' Each bank is treated as Ncap equal resistances Rc in parallel, so its conductance is
        ' Ncap / Rc. An Rc of zero contributes nothing, which also keeps the Decimal division from
        ' throwing DivideByZeroException.
        If nudLoopABank1Rc.Value = 0 Then
            ESR1 = 0
        Else
            ESR1 = nudLoopABank1Ncap.Value / nudLoopABank1Rc.Value
        End If
        If nudLoopABank2Rc.Value = 0 Then
            ESR2 = 0
        Else
            ESR2 = nudLoopABank2Ncap.Value / nudLoopABank2Rc.Value
        End If
        If nudLoopABank3Rc.Value = 0 Then
            ESR3 = 0
        Else
            ESR3 = nudLoopABank3Ncap.Value / nudLoopABank3Rc.Value
        End If
        If nudLoopABank4RC.Value = 0 Then
            ESR4 = 0
        Else
            ESR4 = nudLoopABank4Ncap.Value / nudLoopABank4RC.Value
        End If
        ' Conductances add across banks and the effective ESR is their reciprocal: banks of 4 at 2
        ' and 2 at 1 give 2 + 2 = 4, shown as 0.250. With no conductance at all the box shows 0.
        Dim ESR As Single = (ESR1 + ESR2 + ESR3 + ESR4)
        If ESR = 0 Then
            txtLoopAESReff.Text = "0"
        Else
            txtLoopAESReff.Text = Format(1 / ESR, "0.000")
        End If
        If FormLoaded Then
            RedrawLoopABodeplot()
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Refills a NumericUpDown's text when the user leaves it blank. The child at index 1 of its
    ''' Controls is treated as the text box; when empty, it gets Value formatted to DecimalPlaces
    ''' digits. For example, DecimalPlaces 3 pads "0." to length 5, giving the pattern "0.000".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopARL2.Leave, nudLoopAL2.Leave, nudLoopAExtRfb.Leave, nudLoopAExtCfb.Leave, nudLoopALbuckDCR.Leave, nudLoopALbuck.Leave, nudLoopABank4Ncap.Leave, nudLoopABank4RC.Leave, nudLoopABank4C.Leave, nudLoopABank2Ncap.Leave, nudLoopABank2Rc.Leave, nudLoopABank2C.Leave, nudLoopABank3Ncap.Leave, nudLoopABank3Rc.Leave, nudLoopABank3C.Leave, nudLoopABank1Ncap.Leave, nudLoopABank1Rc.Leave, nudLoopABank1C.Leave, nudLoopARecVout.Leave, nudLoopAIndexKpAVP.Leave, nudLoopAIndexKi.Leave, nudLoopAIndexKfp2.Leave, nudLoopAIndexKfp1.Leave, nudLoopAIndexKd.Leave, nudLoopAIndexKp.Leave, nudLoopAAvpBW.Leave, nudLoopAZ2.Leave, nudLoopAGain1Hz.Leave, nudLoopAP2.Leave, nudLoopAP1.Leave, nudLoopAZ1.Leave, nudLoopAPidReduction.Leave, nudLoopBRecVout.Leave, nudLoopBIndexKpAvp.Leave, nudLoopBIndexKi.Leave, nudLoopBIndexKfp2.Leave, nudLoopBIndexKfp1.Leave, nudLoopBIndexKd.Leave, nudLoopBIndexKp.Leave, nudLoopBAvpBW.Leave, nudLoopBZ2.Leave, nudLoopBGain1Hz.Leave, nudLoopBP2.Leave, nudLoopBP1.Leave, nudLoopBZ1.Leave, nudLoopBPIDReduction.Leave, nudLoopBRL2.Leave, nudLoopBL2.Leave, nudLoopBExtRfb.Leave, nudLoopBExtCfb.Leave, nudLoopBLbuckDCR.Leave, nudLoopBLbuck.Leave, nudLoopBBank4Ncap.Leave, nudLoopBBank4RC.Leave, nudLoopBBank4C.Leave, nudLoopBBank2Ncap.Leave, nudLoopBBank2Rc.Leave, nudLoopBBank2C.Leave, nudLoopBBank3Ncap.Leave, nudLoopBBank3Rc.Leave, nudLoopBBank3C.Leave, nudLoopBBank1Ncap.Leave, nudLoopBBank1Rc.Leave, nudLoopBBank1C.Leave, nudLoopAVinNormal.Leave, nudLoopBVinNormal.Leave
        Dim temp As NumericUpDown = sender
        If temp.Controls.Item(1).Text = "" Then
            temp.Controls.Item(1).Text = Format(temp.Value, "0.".PadRight(temp.DecimalPlaces + 2, "0"c))
        End If
    End Sub
    ''' <summary>
    ''' Handles ValueChanged of these inputs despite its name; once the form is loaded it only marks
    ''' btnWrite's caption, with no recalculation or redraw.
    ''' </summary>
    Private Sub nudOthers_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopARL2.ValueChanged, nudLoopAL2.ValueChanged, nudLoopALbuckDCR.ValueChanged, nudLoopALbuck.ValueChanged, nudLoopARecVout.ValueChanged, nudLoopBRecVout.ValueChanged, nudLoopBRL2.ValueChanged, nudLoopBL2.ValueChanged, nudLoopBLbuckDCR.ValueChanged, nudLoopBLbuck.ValueChanged, nudLoopAVinNormal.ValueChanged, nudLoopBVinNormal.ValueChanged, nudLoopAFeedForwardKp.ValueChanged, nudLoopBFeedForwardKp.ValueChanged
        If FormLoaded Then btnWrite.Text = "Write to device*"
    End Sub
    Private Sub LoopACfbRfb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAExtCfb.ValueChanged, nudLoopAExtRfb.ValueChanged
        If FormLoaded Then
            ' The filter pole is 1,000,000 divided by 6.28312 x C x R; e.g. C 100 and R 10 give
            ' 1,000,000 / 6,283.12, about 159.2. Loop B below repeats this with its own controls.
            txtLoopAExtVsenFilterPole.Text = Format((1000000 / (6.28312 * Convert.ToDouble(nudLoopAExtCfb.Value) * Convert.ToDouble(nudLoopAExtRfb.Value))), "0.0")
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    Private Sub LoopBCfbRfb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBExtCfb.ValueChanged, nudLoopBExtRfb.ValueChanged
        If FormLoaded Then
            txtLoopBExtVsenFilterPole.Text = Format((1000000 / (6.28312 * Convert.ToDouble(nudLoopBExtCfb.Value) * Convert.ToDouble(nudLoopBExtRfb.Value))), "0.0")
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Keeps loop A's index limits and per-phase readouts in step with the selected phase count and
    ''' scaling. The limits are shifted by the scale factors so that the per-phase values stay in
    ''' range. With a CalculateSF_SQRTN result of 2, Kp's minimum becomes 3 (per-phase at least 1),
    ''' Kfp1 and Kfp2 top out at 53 (per-phase at most 55) and KpAVP at 61 (per-phase at most 63).
    ''' </summary>
    Private Sub UpdateLoopAPidNph()
        'Prepare for calculation
        Dim NPhVal As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim KPInx As Integer = cboLoopAPidScaling.SelectedIndex
        'Update Kp min limit
        nudLoopAIndexKp.Minimum = 1 + CalculateSF_SQRTN(KPInx, NPhVal)
        'Update Kd min limit
        nudLoopAIndexKd.Minimum = 1 + CalculateSF_N(KPInx, NPhVal)
        'Update Kpfp1 and Kpfp2 max limit
        nudLoopAIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(KPInx, NPhVal)
        nudLoopAIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(KPInx, NPhVal)
        nudLoopAIndexKpAVP.Maximum = 63 - CalculateSF_SQRTN(KPInx, NPhVal)
        ' Values are read only after every limit is set, because changing Minimum or Maximum pulls
        ' a Value into range and raises ValueChanged, which after load re-enters this method
        ' through LoopAPid_ValueChanged. The readouts then undo the index shift: Kp and Kd
        ' subtract their factors, Kfp1, Kfp2 and KpAVP add theirs, and Ki is shown unchanged.
        Dim Kp As Integer = CInt(nudLoopAIndexKp.Value)
        Dim Ki As Integer = CInt(nudLoopAIndexKi.Value)
        Dim Kd As Integer = CInt(nudLoopAIndexKd.Value)
        Dim Kfp1 As Integer = CInt(nudLoopAIndexKfp1.Value)
        Dim Kfp2 As Integer = CInt(nudLoopAIndexKfp2.Value)
        Dim KpAVP As Integer = CInt(nudLoopAIndexKpAVP.Value)
        'Update data on screen
        txtLoopANphKp.Text = (Kp - CalculateSF_SQRTN(KPInx, NPhVal)).ToString
        txtLoopANphKi.Text = Ki.ToString
        txtLoopANphKd.Text = (Kd - CalculateSF_N(KPInx, NPhVal)).ToString
        txtLoopANphKfp1.Text = (Kfp1 + CalculateSF_SQRTN(KPInx, NPhVal)).ToString
        txtLoopANphKfp2.Text = (Kfp2 + CalculateSF_SQRTN(KPInx, NPhVal)).ToString
        txtLoopANphKpAVP.Text = (KpAVP + CalculateSF_SQRTN(KPInx, NPhVal)).ToString
    End Sub
    ''' <summary>
    ''' Shows steady-state PID values from register contents, with the LP0_NPH_MAX register value as
    ''' the phase count rather than the phase picked in the combo box. The same reduction is
    ''' subtracted from Kp, Ki and Kd. For example, Kp 20 with a factor of 3 and a reduction of 2
    ''' shows 17 at maximum phases and 15 actual. The reduction is a Decimal, so the actual values
    ''' are Decimal results turned into text.
    ''' </summary>
    Private Sub UpdateLoopAPidReduction()
        Dim NPhVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
        Dim KPInx As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_PID_NPH_SCALE_STRENGTH)
        Dim Kp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KP_INDEX_1PH)
        Dim Ki As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KI_INDEX_1PH)
        Dim Kd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KD_INDEX_1PH)
        Dim Kp_temp As Integer = Kp - CalculateSF_SQRTN(KPInx, NPhVal)
        Dim Kd_temp As Integer = Kd - CalculateSF_N(KPInx, NPhVal)
        txtLoopASsMaxPhKp.Text = (Kp_temp).ToString
        txtLoopASsMaxPhKi.Text = (Ki).ToString
        txtLoopASsMaxPhKd.Text = (Kd_temp).ToString
        'Calculate PID Reduction
        txtLoopASsActualKp.Text = (Kp_temp - nudLoopAPidReduction.Value).ToString
        txtLoopASsActualKi.Text = (Ki - nudLoopAPidReduction.Value).ToString
        txtLoopASsActualKd.Text = (Kd_temp - nudLoopAPidReduction.Value).ToString
    End Sub
    ''' <summary>
    ''' Derives the displayed startup slew rate. When LP0_SS_RATE is 0, it uses the DVID fast rate
    ''' divided by 2, 4 or 8 for selections 0 to 2 and by 16 for any other value. Otherwise it
    ''' divides SS_RATE by 2 to the power of the selection for 0 to 5, and by 64 for anything else.
    ''' The / operator on integers returns Double, so fast rate 10 with selection 1 shows 2.500, and
    ''' SS_RATE 3 with selection 2 shows 0.750.
    ''' </summary>
    Private Sub UpdateLoopAStartupSlewRate()
        'Updating Startup slew rate
        Dim dvid_ss As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_DVID_SR_FAST)
        Dim Ss_rate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_SS_RATE)
        Dim ss_sr_slow_sel_otp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_SR_SLOW_SEL_OTP)
        Dim ss_sr_slow_sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_SS_SR_SLOW_SEL)
        If Ss_rate = 0 Then
            If ss_sr_slow_sel_otp = 0 Then
                txtLoopAStartupRate.Text = Format(dvid_ss / 2, "0.000")
            ElseIf ss_sr_slow_sel_otp = 1 Then
                txtLoopAStartupRate.Text = Format(dvid_ss / 4, "0.000")
            ElseIf ss_sr_slow_sel_otp = 2 Then
                txtLoopAStartupRate.Text = Format(dvid_ss / 8, "0.000")
            Else
                txtLoopAStartupRate.Text = Format(dvid_ss / 16, "0.000")
            End If
        Else
            If ss_sr_slow_sel = 0 Then
                txtLoopAStartupRate.Text = Format(Ss_rate, "0.000")
            ElseIf ss_sr_slow_sel = 1 Then
                txtLoopAStartupRate.Text = Format(Ss_rate / 2, "0.000")
            ElseIf ss_sr_slow_sel = 2 Then
                txtLoopAStartupRate.Text = Format(Ss_rate / 4, "0.000")
            ElseIf ss_sr_slow_sel = 3 Then
                txtLoopAStartupRate.Text = Format(Ss_rate / 8, "0.000")
            ElseIf ss_sr_slow_sel = 4 Then
                txtLoopAStartupRate.Text = Format(Ss_rate / 16, "0.000")
            ElseIf ss_sr_slow_sel = 5 Then
                txtLoopAStartupRate.Text = Format(Ss_rate / 32, "0.000")
            Else
                txtLoopAStartupRate.Text = Format(Ss_rate / 64, "0.000")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns pole, zero, gain and AVP bandwidth entries into loop A PID register indices. Pole and
    ''' AVP frequencies f are taken from their controls times 1000 and mapped to 2 pi f /
    ''' (50,000,000 + 2 pi f), a coefficient between 0 and 1. For an entry of 100, 2 pi x 100,000 is
    ''' about 628,319, giving about 0.0124. The Calculate functions return integer indices from
    ''' these values, which are then shifted by the phase scale factors.
    ''' </summary>
    Private Sub ConvertLoopAPZtoPID()
        ' Determine the PWM speed for calculation
        Dim PWMSpeed As Integer = 50 * 1000 * 1000  'PWM Speed

        ' Determine the Zero/Pole value (frequency)
        Dim P1 As Integer = CInt(nudLoopAP1.Value * 1000)
        Dim P2 As Integer = CInt(nudLoopAP2.Value * 1000)
        Dim w1, w2 As Single
        Dim Z1 As Single = CSng(nudLoopAZ1.Value * 1000)
        Dim Z2 As Single = CSng(nudLoopAZ2.Value * 1000)
        Dim GainATFsw As Integer = CInt(nudLoopAGain1Hz.Value)
        Dim VinNorm As Single = CSng(nudLoopAVinNormal.Value)
        Dim DutyPct As Single = 0.0025
        Dim KiNph, KpNph, KdNph As Single

        'Determine AVP bandwidth
        Dim fAVP As Integer = CInt(nudLoopAAvpBW.Value * 1000)

        'Finding Frequency point Cut Off
        w1 = 2 * Math.PI * P1 / (PWMSpeed + 2 * Math.PI * P1)
        Dim wAVP, Kfp1Index, Kfp2Index, KpIndex, KiIndex, KdIndex As Single
        Dim _nPh, _KPInx, KpTemp, KdTemp, Kfp1Temp, Kfp2Temp, KpAvpTemp As Integer
        Dim pidIndex As Integer = CalculateKfpNph(w1)
        ' pidIndex is an Integer; passing through its text yields the same whole number as a
        ' Single.
        Kfp1Index = CSng(pidIndex.ToString())
        w2 = 2 * Math.PI * P2 / (PWMSpeed + 2 * Math.PI * P2)
        pidIndex = CalculateKfpNph(w2)
        Kfp2Index = CSng(pidIndex.ToString())

        ' Converts the gain entry in dB, less 20 log10(VinNorm / 0.0025), back to a linear ratio
        ' and scales it by 2 pi / PWMSpeed. With VinNorm 12 the ratio is 4800, about 73.6 dB, so a
        ' gain of 80 gives 10^(6.38/20), about 2.08, and KiNph is about 2.6e-7.
        KiNph = Math.Pow(10, (GainATFsw - 20 * Math.Log10(VinNorm / DutyPct)) / 20) * 2 * Math.PI / PWMSpeed
        pidIndex = CalculateKiNph(KiNph)
        KiIndex = CSng(pidIndex.ToString())

        ' KpNph combines both zeros, the second pole's coefficient w2 and KiNph, so it has to
        ' follow the Ki step.
        KpNph = (Z1 * PWMSpeed * KiNph * w2 + Z2 * PWMSpeed * KiNph * w2 - (2 * Math.PI) * Z1 * Z2 * KiNph + (2 * Math.PI) * Z1 * Z2 * KiNph * w2) / ((2 * Math.PI) * Z1 * Z2 * w2)
        pidIndex = CalculateKpNph(KpNph)
        KpIndex = CSng(pidIndex.ToString())

        ' Calculation of Kd
        KdNph = Math.Pow(PWMSpeed, 2) * KiNph / (39.47841760435743 * Z1 * Z2)
        pidIndex = CalculateKdNph(KdNph)
        KdIndex = CSng(pidIndex.ToString())

        ' The AVP bandwidth uses the same frequency-to-coefficient mapping as the poles.
        wAVP = (2 * Math.PI * fAVP / (PWMSpeed + 2 * Math.PI * fAVP))
        pidIndex = CalculateKpavpNph(wAVP)
        Dim KpAVP As Single = CSng(pidIndex.ToString())
        ' The raw indices become register indices using the selected phase count (the zero-based
        ' index plus one) and the scaling choice, with the same shift as btnLoopACopyToPID_Click;
        ' Ki is set without a factor.
        _nPh = cboLoopASelectedPhase.SelectedIndex + 1
        _KPInx = cboLoopAPidScaling.SelectedIndex
        KpTemp = CInt(KpIndex + CalculateSF_SQRTN(_KPInx, _nPh))
        SetValue(nudLoopAIndexKp, KpTemp)
        SetValue(nudLoopAIndexKi, KiIndex)
        KdTemp = CInt(KdIndex + CalculateSF_N(_KPInx, _nPh))
        SetValue(nudLoopAIndexKd, KdTemp)
        Kfp1Temp = CInt(Kfp1Index - CalculateSF_SQRTN(_KPInx, _nPh))
        SetValue(nudLoopAIndexKfp1, Kfp1Temp)
        Kfp2Temp = CInt(Kfp2Index - CalculateSF_SQRTN(_KPInx, _nPh))
        SetValue(nudLoopAIndexKfp2, Kfp2Temp)
        KpAvpTemp = CInt(KpAVP - CalculateSF_SQRTN(_KPInx, _nPh))
        SetValue(nudLoopAIndexKpAVP, KpAvpTemp)
    End Sub
End Class
