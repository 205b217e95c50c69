' Drives a form for tuning two feedback loops, A and B, whose PID index controls are tied to
' device register definitions through ControlDictionary. Loop A handlers react to edits by
' recomputing derived read-only fields (phase-scaled PID indexes, capacitor bank totals, filter
' poles, steady-state reduced gains), redrawing the Bode plot and adding an asterisk to the write
' button, with the redraw and marker gated on FormLoaded. The PID spin boxes hold the values for
' the _INDEX_1PH registers, while the N-phase text boxes show them shifted by the factors from
' CalculateSF_SQRTN and CalculateSF_N; the copy and pole/zero conversion paths apply the inverse
' shift. Errors and warnings go through two ErrorProvider instances, and CheckErrors walks tab
' pages and group boxes to flag the pages that hold errors.
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.UtilityModule

Partial Public Class SierraBFeedbackLoop
    Inherits System.Windows.Forms.Form

#Region "Declarations and Properties"
    ''' <summary>
    ''' Field initializers run in declaration order, so this count is set before frequencyPoints is
    ''' sized from it; changing it later does not resize that array.
    ''' </summary>
    Public numOfPoints As Integer = 301

    Public dtBodePlot As New DataTable
    ''' <summary>
    ''' An upper bound of numOfPoints - 1 gives 301 elements, indexes 0 to 300.
    ''' </summary>
    Public frequencyPoints(numOfPoints - 1) As Single
    Public lstLoopAPhasePoints As New List(Of Single())
    Public lstLoopAGainPoints As New List(Of Single())
    Public lstLoopBPhasePoints As New List(Of Single())
    Public lstLoopBGainPoints As New List(Of Single())
    ''' <summary>
    ''' Each of these six arrays has seven elements, indexes 0 to 6, one set for loop A here and one
    ''' for loop B below.
    ''' </summary>
    Private loopAgainMargin(6), loopAphaseMargin(6), loopAcrossFsw(6) As Single
    Private loopBgainMargin(6), loopBphaseMargin(6), loopBcrossFsw(6) As Single
    ''' <summary>
    ''' Plot-type codes numbered 0 to 6.
    ''' </summary>
    Private BODETYPE_NONE As Integer = 0
    Private BODETYPE_OUTPUTMODEL As Integer = 1
    Private BODETYPE_LOOPGAIN_AVP As Integer = 2
    Private BODETYPE_LOOPGAIN_NOAVP As Integer = 3
    Private BODETYPE_COMPENSATOR As Integer = 4
    Private BODETYPE_ZOUT_AVP As Integer = 5
    Private BODETYPE_ZOUT_NOAVP As Integer = 6
    Private fswMin As Integer = 1000
    Private fswMax As Integer = 1000000

    ''' <summary>
    ''' Maps a control's Name to the register definition it edits; LoopAPid_ValueChanged reads Min
    ''' and Max from here, so a spin box raising that event needs an entry or the lookup throws
    ''' KeyNotFoundException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Change handlers test this so that values loaded into controls during setup do not trigger
    ''' redraws or mark the device as needing a write.
    ''' </summary>
    Private FormLoaded As Boolean = False

#End Region

#Region "Main Function and Window Functions"

    ''' <summary>
    ''' InitializeComponent has to run first because SetTabSelection touches tab controls it
    ''' creates; LoopNumber picks the top-level tab, 0 by default.
    ''' </summary>
    Sub New(Optional LoopNumber As Integer = 0)

        InitializeComponent()
        SetTabSelection(LoopNumber)


    End Sub

    ''' <summary>
    ''' Selects the requested loop's tab and puts both loop tab controls on their third page (index
    ''' 2).
    ''' </summary>
    Sub SetTabSelection(LoopNumber As Integer)

        tbcTopLevel.SelectedIndex = LoopNumber
        tbcLoopA.SelectedIndex = 2
        tbcLoopB.SelectedIndex = 2

    End Sub

    ''' <summary>
    ''' Registers twelve controls per loop, LP0 registers for loop A and LP1 for loop B;
    ''' Dictionary.Add throws ArgumentException on a duplicate key, so this can run only once per
    ''' form instance.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ControlDictionary.Add(txtLoopANph.Name, SierraB.LP0_NPH_MAX)
        ControlDictionary.Add(chkLoopAVinScaleEnable.Name, SierraB.LP0_PID_SCALE_VIN_EN)
        ControlDictionary.Add(cboLoopAPidScaling.Name, SierraB.LP0_PID_NPH_SCALE_STRENGTH)
        ControlDictionary.Add(nudLoopAIndexKpAVP.Name, SierraB.LP0_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKi.Name, SierraB.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKfp2.Name, SierraB.LP0_KFP2_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKfp1.Name, SierraB.LP0_KFP1_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKd.Name, SierraB.LP0_KD_INDEX_1PH)
        ControlDictionary.Add(nudLoopAIndexKp.Name, SierraB.LP0_KP_INDEX_1PH)
        ControlDictionary.Add(nudLoopAPidReduction.Name, SierraB.LP0_KPID_DELTA_SS)
        ControlDictionary.Add(nudLoopALbuck.Name, SierraB.LP0_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopAFeedForwardKp.Name, SierraB.LP0_KP_FF_LPF)

        ControlDictionary.Add(txtLoopBNph.Name, SierraB.LP1_NPH_MAX)
        ControlDictionary.Add(chkLoopBVinScaleEnable.Name, SierraB.LP1_PID_SCALE_VIN_EN)
        ControlDictionary.Add(cboLoopBPidScaling.Name, SierraB.LP1_PID_NPH_SCALE_STRENGTH)
        ControlDictionary.Add(nudLoopBIndexKpAvp.Name, SierraB.LP1_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKi.Name, SierraB.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKfp2.Name, SierraB.LP1_KFP2_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKfp1.Name, SierraB.LP1_KFP1_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKd.Name, SierraB.LP1_KD_INDEX_1PH)
        ControlDictionary.Add(nudLoopBIndexKp.Name, SierraB.LP1_KP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBPIDReduction.Name, SierraB.LP1_KPID_DELTA_SS)
        ControlDictionary.Add(nudLoopBLbuck.Name, SierraB.LP1_L_DIV_TCLK)
        ControlDictionary.Add(nudLoopBFeedForwardKp.Name, SierraB.LP1_KP_FF_LPF)

    End Sub

    ''' <summary>
    ''' Reports errors set on ErrorProvider1 only, so warnings are not counted. Only TabControl and
    ''' GroupBox are descended into and the type test is exact, so a Panel, for example, is tested
    ''' as a leaf and its children are not visited. formError ends True if any leaf has an error;
    ''' tabError is raised for the enclosing page.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Dim controlType As Type = controlItem.GetType

        If controlType = GetType(TabControl) Then

            Dim tabsControl As TabControl = controlItem

            For Each page As TabPage In tabsControl.TabPages

                Dim tabPageError As Boolean = False

                ' Tag is reset to 0 before each check and set to 1 when the page holds an error,
                ' so it reflects the latest pass.
                page.Tag = 0

                For Each child As Control In page.Controls

                    ' Each page gets its own flag, so an error on one page does not mark its
                    ' siblings; a nested TabControl reports into this page's flag.
                    CheckErrors(child, formError, tabPageError)

                Next

                If tabPageError Then

                    page.Tag = 1
                    tabError = True

                End If

            Next

        ElseIf controlType = GetType(GroupBox) Then

            Dim groupControl As GroupBox = controlItem

            For Each child As Control In groupControl.Controls

                ' Group boxes have no flag of their own; their children report straight into the
                ' enclosing page's flag.
                CheckErrors(child, formError, tabError)

            Next

        Else

            If ErrorProvider1.GetError(controlItem).Length > 0 Then

                tabError = True
                formError = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Recurses through every descendant, not just the direct children, placing each icon 5 pixels
    ''' right of its control.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, childControls As Control.ControlCollection)

        For Each ctrl As Control In childControls

            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)

        Next

    End Sub

    ''' <summary>
    ''' Clears both error and warning text; DoEvents lets the providers repaint before continuing.
    ''' With clearChildren set it goes only one level down, since children are cleared with
    ''' clearChildren False.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren AndAlso targetControl.HasChildren Then

            For Each child As Control In targetControl.Controls

                ClearMessages(child, False)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Depth-first: a control's error text is appended before those of its descendants, and results
    ''' accumulate in the caller's list without it being cleared first.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, childControls As Control.ControlCollection, errors As List(Of String))

        Dim errorText As String

        For Each ctrl As Control In childControls

            errorText = provider.GetError(ctrl)

            If errorText.Length > 0 Then

                errors.Add(errorText)

            End If

            ErrorProviderErrorsList(provider, ctrl.Controls, errors)

        Next

    End Sub

    ''' <summary>
    ''' These casts throw InvalidCastException when sender is not a Control.
    ''' </summary>
    Private Function GetError(sender As Object) As String

        Return ErrorProvider1.GetError(CType(sender, Control))

    End Function

    ''' <summary>
    ''' An empty string removes the icon, which is how the handlers below clear an error.
    ''' </summary>
    Private Sub SetError(sender As Object, errorString As String)

        ErrorProvider1.SetError(CType(sender, Control), errorString)

    End Sub

    ''' <summary>
    ''' Warnings use the separate WarningProvider, so CheckErrors and GetError ignore them.
    ''' </summary>
    Private Sub SetWarning(sender As Object, warningString As String)

        WarningProvider.SetError(CType(sender, Control), warningString)

    End Sub

#End Region

#Region "Control Events"

#Region "Led Control Chart"

#End Region

#Region "Bode Plot Chart"

    ''' <summary>
    ''' Recomputes the PID index spin boxes from the pole/zero inputs, then redraws with the new
    ''' values.
    ''' </summary>
    Private Sub btnLoopAPolesToPID_Click(sender As Object, e As EventArgs) Handles btnLoopAPolesToPID.Click

        ConvertLoopAPZtoPID()
        RedrawLoopABodeplot()

    End Sub

    Private Sub btnLoopACopyToPID_Click(sender As Object, e As EventArgs) Handles btnLoopACopyToPID.Click

        ' SelectedIndex 0 means one phase, so the phase count is the index plus one.
        Dim numOfPhases As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim scale As Integer = cboLoopAPidScaling.SelectedIndex

        Try
            ' Every box is converted before any gain is set, so on a failure no gain changes and
            ' the user is told.
            Dim recKp As Integer = CInt(txtLoopARecKp.Text)
            Dim recKi As Integer = CInt(txtLoopARecKi.Text)
            Dim recKd As Integer = CInt(txtLoopARecKd.Text)
            Dim recKfp1 As Integer = CInt(txtLoopARecKfp1.Text)
            Dim recKfp2 As Integer = CInt(txtLoopARecKfp2.Text)
            Dim recKpAVP As Integer = CInt(txtLoopARecKpAVP.Text)
            ' Kp and Kd get the scale factor added and Kfp1, Kfp2 and KpAVP get it subtracted, the
            ' inverse of the shift UpdateLoopAPidNph applies for display; with a Kp factor of 2, a
            ' recommended 10 is stored as 12 and shown again as 10.
            SetValue(nudLoopAIndexKp, recKp + CalculateSF_SQRTN(scale, numOfPhases))
            SetValue(nudLoopAIndexKi, recKi)
            SetValue(nudLoopAIndexKd, recKd + CalculateSF_N(scale, numOfPhases))
            SetValue(nudLoopAIndexKfp1, recKfp1 - CalculateSF_SQRTN(scale, numOfPhases))
            SetValue(nudLoopAIndexKfp2, recKfp2 - CalculateSF_SQRTN(scale, numOfPhases))
            SetValue(nudLoopAIndexKpAVP, recKpAVP - CalculateSF_SQRTN(scale, numOfPhases))

        Catch ex As Exception
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub cboLoopAPlotType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAPlotType.SelectedIndexChanged

        ' Ignored until the form is loaded so setting the initial selection does not draw.
        If FormLoaded Then RedrawLoopABodeplot()

    End Sub

#End Region

#Region "Left Pane Controls"

#Region "Loop A"

    Private Sub cboLoopASelectedPhase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopASelectedPhase.SelectedIndexChanged

        If FormLoaded Then

            ' The N-phase display and plot are updated even when the choice exceeds the limit; the
            ' error only flags it.
            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            ' The limit comes from the stored LP0_NPH_MAX register value, not from a control. With
            ' maxPhase 4, choosing index 4 (five phases) sets the error; four or fewer clears it.
            Dim maxPhase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)

            If cboLoopASelectedPhase.SelectedIndex + 1 > maxPhase Then

                SetError(cboLoopASelectedPhase, "Highest selectable phase is " & maxPhase)

            Else

                SetError(cboLoopASelectedPhase, "")

            End If

        End If

    End Sub

    Private Sub LoopAPid_ValueChanged(sender As Object, e As EventArgs) Handles cboLoopAPidScaling.SelectedIndexChanged, nudLoopAIndexKpAVP.ValueChanged, nudLoopAIndexKi.ValueChanged, nudLoopAIndexKfp2.ValueChanged, nudLoopAIndexKfp1.ValueChanged, nudLoopAIndexKd.ValueChanged, nudLoopAIndexKp.ValueChanged

        If FormLoaded Then

            ' Only spin boxes are range-checked; the scaling combo box also raises this event but
            ' has no range test. The check uses the register's Min and Max, which can differ from
            ' the Minimum and Maximum that UpdateLoopAPidNph sets on the spin box.
            If sender.GetType = GetType(NumericUpDown) Then

                Dim nud As NumericUpDown = sender
                Dim regClass As RegisterClass = ControlDictionary(nud.Name)

                If Convert.ToSingle(nud.Value) < regClass.Min Or Convert.ToSingle(nud.Value) > regClass.Max Then

                    SetError(nud, "Invalid value. The valid range is from " & regClass.Min & " to " & regClass.Max & ".")

                Else

                    SetError(nud, "")

                End If

            End If

            UpdateLoopAPidNph()
            RedrawLoopABodeplot()
            ' The asterisk marks edits not yet written to the device.
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    Private Sub nudLoopAPidReduction_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAPidReduction.ValueChanged

        If FormLoaded Then

            ' Reads the PID registers rather than the spin boxes, so the steady-state fields show
            ' register values minus this reduction.
            UpdateLoopAPidReduction()
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    Private Sub chkLoopAVinScaleEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAVinScaleEnable.CheckedChanged

        If FormLoaded Then btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' Totals are recomputed on every change, even before FormLoaded, so the read-only fields are
    ''' right once loading ends; only the redraw and the write marker wait for FormLoaded.
    ''' </summary>
    Private Sub LoopAModel_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopABank4Ncap.ValueChanged, nudLoopABank4RC.ValueChanged, nudLoopABank4C.ValueChanged, nudLoopABank2Ncap.ValueChanged, nudLoopABank2Rc.ValueChanged, nudLoopABank2C.ValueChanged, nudLoopABank3Ncap.ValueChanged, nudLoopABank3Rc.ValueChanged, nudLoopABank3C.ValueChanged, nudLoopABank1Ncap.ValueChanged, nudLoopABank1Rc.ValueChanged, nudLoopABank1C.ValueChanged

        Dim sumRc As Single

        ' Total capacitance is the sum of value times count over the four banks; 4 × 22 plus 2 ×
        ' 100 gives 288.
        txtLoopACtotal.Text = ((nudLoopABank1C.Value * nudLoopABank1Ncap.Value) + (nudLoopABank2C.Value * nudLoopABank2Ncap.Value) + (nudLoopABank3C.Value * nudLoopABank3Ncap.Value) + (nudLoopABank4C.Value * nudLoopABank4Ncap.Value)).ToString

        ' A bank with zero capacitors has its value and ESR inputs disabled; their values stay and
        ' still enter the sums, but with a zero count they add nothing.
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

        Dim rbank1 As Single
        Dim rbank2 As Single
        Dim rbank3 As Single
        Dim rbank4 As Single

        ' Each bank is treated as Ncap equal parts in parallel, giving a conductance of Ncap / Rc;
        ' a zero Rc is skipped rather than divided by.
        If nudLoopABank1Rc.Value = 0 Then

            rbank1 = 0

        Else

            rbank1 = nudLoopABank1Ncap.Value / nudLoopABank1Rc.Value

        End If

        If nudLoopABank2Rc.Value = 0 Then

            rbank2 = 0

        Else

            rbank2 = nudLoopABank2Ncap.Value / nudLoopABank2Rc.Value

        End If

        If nudLoopABank3Rc.Value = 0 Then

            rbank3 = 0

        Else

            rbank3 = nudLoopABank3Ncap.Value / nudLoopABank3Rc.Value

        End If

        If nudLoopABank4RC.Value = 0 Then

            rbank4 = 0

        Else

            rbank4 = nudLoopABank4Ncap.Value / nudLoopABank4RC.Value

        End If

        ' The banks combine in parallel as 1 / sum: bank 1 with 4 parts at 2 gives 2, bank 2 with
        ' 2 parts at 1 gives 2, so the sum is 4 and the field shows 0.250. A zero sum shows 0.
        sumRc = rbank1 + rbank2 + rbank3 + rbank4

        If sumRc = 0 Then

            txtLoopAESReff.Text = "0"

        Else

            txtLoopAESReff.Text = Format(1 / sumRc, "0.000")

        End If

        If FormLoaded Then

            RedrawLoopABodeplot()
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Runs when focus leaves a spin box; if the user cleared the text, the current Value is
    ''' written back so the box is not left blank.
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudLoopARL2.Leave, nudLoopAL2.Leave, nudLoopAExtRfb.Leave, nudLoopAExtCfb.Leave, nudLoopALbuckDCR.Leave, nudLoopALbuck.Leave, nudLoopABank4Ncap.Leave, nudLoopABank4RC.Leave, nudLoopABank4C.Leave, nudLoopABank2Ncap.Leave, nudLoopABank2Rc.Leave, nudLoopABank2C.Leave, nudLoopABank3Ncap.Leave, nudLoopABank3Rc.Leave, nudLoopABank3C.Leave, nudLoopABank1Ncap.Leave, nudLoopABank1Rc.Leave, nudLoopABank1C.Leave, nudLoopARecVout.Leave, nudLoopAIndexKpAVP.Leave, nudLoopAIndexKi.Leave, nudLoopAIndexKfp2.Leave, nudLoopAIndexKfp1.Leave, nudLoopAIndexKd.Leave, nudLoopAIndexKp.Leave, nudLoopAAvpBW.Leave, nudLoopAZ2.Leave, nudLoopAGain1Hz.Leave, nudLoopAP2.Leave, nudLoopAP1.Leave, nudLoopAZ1.Leave, nudLoopAPidReduction.Leave, nudLoopBRecVout.Leave, nudLoopBIndexKpAvp.Leave, nudLoopBIndexKi.Leave, nudLoopBIndexKfp2.Leave, nudLoopBIndexKfp1.Leave, nudLoopBIndexKd.Leave, nudLoopBIndexKp.Leave, nudLoopBAvpBW.Leave, nudLoopBZ2.Leave, nudLoopBGain1Hz.Leave, nudLoopBP2.Leave, nudLoopBP1.Leave, nudLoopBZ1.Leave, nudLoopBPIDReduction.Leave, nudLoopBRL2.Leave, nudLoopBL2.Leave, nudLoopBExtRfb.Leave, nudLoopBExtCfb.Leave, nudLoopBLbuckDCR.Leave, nudLoopBLbuck.Leave, nudLoopBBank4Ncap.Leave, nudLoopBBank4RC.Leave, nudLoopBBank4C.Leave, nudLoopBBank2Ncap.Leave, nudLoopBBank2Rc.Leave, nudLoopBBank2C.Leave, nudLoopBBank3Ncap.Leave, nudLoopBBank3Rc.Leave, nudLoopBBank3C.Leave, nudLoopBBank1Ncap.Leave, nudLoopBBank1Rc.Leave, nudLoopBBank1C.Leave, nudLoopAVinNormal.Leave, nudLoopBVinNormal.Leave

        Dim nud As NumericUpDown = sender

        ' Controls(1) is the NumericUpDown's editing text box.
        If nud.Controls(1).Text = "" Then

            ' The pattern has DecimalPlaces zeros after the point: with 3 places, PadRight(5)
            ' turns "0." into "0.000".
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))

        End If

    End Sub

#Region "Write to device button should activate on leave and value change"

    ''' <summary>
    ''' Despite the name, this handles ValueChanged and only sets the write marker; these values
    ''' feed no derived field here.
    ''' </summary>
    Private Sub nudOthers_Leave(sender As Object, e As EventArgs) Handles nudLoopARL2.ValueChanged, nudLoopAL2.ValueChanged, nudLoopALbuckDCR.ValueChanged, nudLoopALbuck.ValueChanged, nudLoopARecVout.ValueChanged, nudLoopBRecVout.ValueChanged, nudLoopBRL2.ValueChanged, nudLoopBL2.ValueChanged, nudLoopBLbuckDCR.ValueChanged, nudLoopBLbuck.ValueChanged, nudLoopAVinNormal.ValueChanged, nudLoopBVinNormal.ValueChanged, nudLoopAFeedForwardKp.ValueChanged, nudLoopBFeedForwardKp.ValueChanged

        If FormLoaded Then btnWrite.Text = "Write to device*"

    End Sub

    Private Sub LoopACfbRfb_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopAExtRfb.ValueChanged, nudLoopAExtCfb.ValueChanged

        If FormLoaded Then
            ' Pole frequency is 1e6 / (6.28312 · C · R), with 6.28312 standing for 2π; Cfb 1 and
            ' Rfb 1000 gives 1000000 / 6283.12 ≈ 159.2.
            txtLoopAExtVsenFilterPole.Text = Format(1000000 / (6.28312 * nudLoopAExtCfb.Value * nudLoopAExtRfb.Value), "0.0")
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    Private Sub LoopBCfbRfb_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBExtRfb.ValueChanged, nudLoopBExtCfb.ValueChanged

        If FormLoaded Then
            ' Same formula as loop A, applied to loop B's feedback filter.
            txtLoopBExtVsenFilterPole.Text = Format(1000000 / (6.28312 * nudLoopBExtCfb.Value * nudLoopBExtRfb.Value), "0.0")
            btnWrite.Text = "Write to device*"
        End If

    End Sub

#End Region

#End Region

#End Region

#End Region

#Region "Update Helpers"

    ''' <summary>
    ''' Keeps the spin boxes and the N-phase text boxes consistent for the selected phase count and
    ''' scaling.
    ''' </summary>
    Private Sub UpdateLoopAPidNph()

        Dim numOfPhases As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim scale As Integer = cboLoopAPidScaling.SelectedIndex

        ' Limits are moved so the shifted N-phase index stays in range: Kp and Kd at least 1, Kfp1
        ' and Kfp2 at most 55, KpAVP at most 127. With a square-root factor of 3, Kp's minimum
        ' becomes 4 and Kfp1's maximum 52. A NumericUpDown moves its Value inside a new range, so
        ' these lines can change the values read below.
        nudLoopAIndexKp.Minimum = 1 + CalculateSF_SQRTN(scale, numOfPhases)
        nudLoopAIndexKd.Minimum = 1 + CalculateSF_N(scale, numOfPhases)
        nudLoopAIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(scale, numOfPhases)
        nudLoopAIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(scale, numOfPhases)
        nudLoopAIndexKpAVP.Maximum = 127 - CalculateSF_SQRTN(scale, numOfPhases)

        ' Values are read after the new limits so any clamping is included.
        Dim indexKp As Integer = nudLoopAIndexKp.Value
        Dim indexKi As Integer = nudLoopAIndexKi.Value
        Dim indexKd As Integer = nudLoopAIndexKd.Value
        Dim indexKfp1 As Integer = nudLoopAIndexKfp1.Value
        Dim indexKfp2 As Integer = nudLoopAIndexKfp2.Value
        Dim indexKpAvp As Integer = nudLoopAIndexKpAVP.Value

        ' Ki is shown unchanged; Kp and Kd are shifted down and the feed-forward and AVP indexes
        ' up.
        txtLoopANphKp.Text = (indexKp - CalculateSF_SQRTN(scale, numOfPhases)).ToString
        txtLoopANphKi.Text = indexKi.ToString
        txtLoopANphKd.Text = (indexKd - CalculateSF_N(scale, numOfPhases)).ToString
        txtLoopANphKfp1.Text = (indexKfp1 + CalculateSF_SQRTN(scale, numOfPhases)).ToString
        txtLoopANphKfp2.Text = (indexKfp2 + CalculateSF_SQRTN(scale, numOfPhases)).ToString
        txtLoopANphKpAVP.Text = (indexKpAvp + CalculateSF_SQRTN(scale, numOfPhases)).ToString

    End Sub

    ''' <summary>
    ''' Uses the LP0_NPH_MAX register as the phase count, so the first row shows Kp and Kd scaled
    ''' for the maximum phase count, not the phase chosen in the combo box.
    ''' </summary>
    Private Sub UpdateLoopAPidReduction()

        Dim maxPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
        Dim pidScale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_PID_NPH_SCALE_STRENGTH)
        Dim indexKp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KP_INDEX_1PH)
        Dim indexKi As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KI_INDEX_1PH)
        Dim indexKd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KD_INDEX_1PH)
        Dim AssKp As Integer = indexKp - CalculateSF_SQRTN(pidScale, maxPhases)
        Dim AssKd As Integer = indexKd - CalculateSF_N(pidScale, maxPhases)

        txtLoopASsMaxPhKp.Text = AssKp.ToString
        txtLoopASsMaxPhKi.Text = indexKi.ToString
        txtLoopASsMaxPhKd.Text = AssKd.ToString

        ' The reduction is subtracted from all three; a Kp register of 20 with a factor of 3 gives
        ' 17, and a reduction of 2 shows 15.
        txtLoopASsActualKp.Text = (AssKp - nudLoopAPidReduction.Value).ToString
        txtLoopASsActualKi.Text = (indexKi - nudLoopAPidReduction.Value).ToString
        txtLoopASsActualKd.Text = (AssKd - nudLoopAPidReduction.Value).ToString

    End Sub

    ''' <summary>
    ''' With a zero SS_RATE value the rate is DVID_SR_FAST divided by 2, 4 or 8 for modes 0 to 2 and
    ''' by 16 for any other mode; otherwise SS_RATE is divided by 2 to the power of the mode for
    ''' modes 0 to 5, and by 64 for any other. SS_RATE 8 with mode 2 shows 2.000.
    ''' </summary>
    Private Sub UpdateLoopAStartupSlewRate()

        Dim FastVCALfreq As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_FAST)
        Dim SoftStartrate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SS_RATE)
        Dim SlowSlewMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SR_SLOW_SEL_OTP)
        Dim FastSlewMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SS_SR_SLOW_SEL)

        ' A zero SoftStartrate selects the SlowSlewMode branch, read from LP0_SR_SLOW_SEL_OTP;
        ' non-zero selects the FastSlewMode branch, read from LP0_SS_SR_SLOW_SEL.
        If SoftStartrate = 0 Then

            If SlowSlewMode = 0 Then

                txtLoopAStartupRate.Text = Format(FastVCALfreq / 2, "0.000")

            ElseIf SlowSlewMode = 1 Then

                txtLoopAStartupRate.Text = Format(FastVCALfreq / 4, "0.000")

            ElseIf SlowSlewMode = 2 Then

                txtLoopAStartupRate.Text = Format(FastVCALfreq / 8, "0.000")

            Else

                txtLoopAStartupRate.Text = Format(FastVCALfreq / 16, "0.000")

            End If

        Else

            If FastSlewMode = 0 Then

                txtLoopAStartupRate.Text = Format(SoftStartrate, "0.000")

            ElseIf FastSlewMode = 1 Then

                txtLoopAStartupRate.Text = Format(SoftStartrate / 2, "0.000")

            ElseIf FastSlewMode = 2 Then

                txtLoopAStartupRate.Text = Format(SoftStartrate / 4, "0.000")

            ElseIf FastSlewMode = 3 Then

                txtLoopAStartupRate.Text = Format(SoftStartrate / 8, "0.000")

            ElseIf FastSlewMode = 4 Then

                txtLoopAStartupRate.Text = Format(SoftStartrate / 16, "0.000")

            ElseIf FastSlewMode = 5 Then

                txtLoopAStartupRate.Text = Format(SoftStartrate / 32, "0.000")

            Else

                txtLoopAStartupRate.Text = Format(SoftStartrate / 64, "0.000")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Turns the pole, zero, gain and bandwidth inputs into index values for the PID spin boxes,
    ''' with Fsw fixed at 50,000,000 rather than taken from a setting.
    ''' </summary>
    Private Sub ConvertLoopAPZtoPID()

        Dim Fsw As Integer = 50000000
        ' The pole, zero and bandwidth boxes are multiplied by 1000; P1, P2 and Bandwith are
        ' Integer, so their products are rounded to whole numbers while Z1 and Z2 keep fractions.
        Dim P1 As Integer = nudLoopAP1.Value * 1000
        Dim P2 As Integer = nudLoopAP2.Value * 1000
        Dim Z1 As Single = nudLoopAZ1.Value * 1000
        Dim Z2 As Single = nudLoopAZ2.Value * 1000
        Dim Gwca1Hz As Integer = nudLoopAGain1Hz.Value
        Dim Vin As Single = nudLoopAVinNormal.Value
        Dim Vcal As Single = 0.0025
        Dim Kp As Single
        Dim Ki As Single
        Dim Kd As Single
        Dim Bandwith As Integer = nudLoopAAvpBW.Value * 1000
        ' Each pole becomes the coefficient 2πP / (Fsw + 2πP); a P1 of 100000 gives 628318.5 /
        ' 50628318.5 ≈ 0.0124, which CalculateKfpNph turns into an index.
        Dim wp1 As Single = 2 * Math.PI * P1 / (Fsw + 2 * Math.PI * P1)
        Dim WKfp1 As Integer = CalculateKfpNph(wp1)
        ' WKfp1 is reused as scratch for every index result; the ToString and conversion back to
        ' Single yield the same whole number.
        Dim KfpNPH1 As Single = WKfp1.ToString
        Dim wp2 As Single = 2 * Math.PI * P2 / (Fsw + 2 * Math.PI * P2)
        WKfp1 = CalculateKfpNph(wp2)
        Dim KfpNPH2 As Single = WKfp1.ToString
        ' Subtracts the Vin/Vcal gain in decibels from the target gain at 1 Hz, converts the rest
        ' to a linear ratio and multiplies by 2π/Fsw. Vin 12 gives 20·log10(4800) ≈ 73.6 dB; a
        ' target of 80 leaves 6.4 dB ≈ 2.08, so Ki ≈ 2.08 × 6.283 / 50000000 ≈ 2.6e-7.
        Ki = (10 ^ ((Gwca1Hz - 20 * Math.Log10(Vin / Vcal)) / 20)) * 2 * Math.PI / Fsw

        WKfp1 = CalculateKiNph(Ki)
        Dim WKINph As Single = WKfp1.ToString

        ' Kp and Kd follow from Ki and both zeros, with Kp also using wp2; Z1 and Z2 divide both
        ' and wp2 divides Kp, so a zero in any of them gives an infinite or NaN Single.
        Kp = (((Z1 * Fsw * Ki * wp2) + (Z2 * Fsw * Ki * wp2) - (2 * Math.PI * Z1 * Z2 * Ki) + (2 * Math.PI * Z1 * Z2 * Ki * wp2)) / (2 * Math.PI * Z1 * Z2 * wp2))
        WKfp1 = CalculateKpNph(Kp)
        Dim WKpNph As Single = WKfp1.ToString
        Kd = (Fsw ^ 2 * Ki) / (4 * Math.PI ^ 2 * Z1 * Z2)

        WKfp1 = CalculateKdNph(Kd)
        Dim WKdNph As Single = WKfp1.ToString
        ' The AVP bandwidth uses the same coefficient form as the poles.
        Dim wpAvp As Single = 2 * Math.PI * Bandwith / (Fsw + 2 * Math.PI * Bandwith)
        WKfp1 = CalculateKpavpNph(wpAvp)
        Dim WKpAVPNph As Single = WKfp1.ToString

        Dim numOfPhases As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim scale As Integer = cboLoopAPidScaling.SelectedIndex

        ' Same shifts as the copy button: Kp and Kd get the factor added, the Kfp and KpAVP
        ' indexes have it subtracted, and Ki goes in unchanged.
        Dim wKptemp As Integer = WKpNph + CalculateSF_SQRTN(scale, numOfPhases)

        SetValue(nudLoopAIndexKp, wKptemp)

        SetValue(nudLoopAIndexKi, WKINph)
        Dim wkdtemp As Integer = WKdNph + CalculateSF_N(scale, numOfPhases)

        SetValue(nudLoopAIndexKd, wkdtemp)
        Dim WKfp1temp As Integer = KfpNPH1 - CalculateSF_SQRTN(scale, numOfPhases)

        SetValue(nudLoopAIndexKfp1, WKfp1temp)
        Dim WKfp2temp As Integer = KfpNPH2 - CalculateSF_SQRTN(scale, numOfPhases)

        SetValue(nudLoopAIndexKfp2, WKfp2temp)
        Dim WKpavptemp As Integer = WKpAVPNph - CalculateSF_SQRTN(scale, numOfPhases)

        SetValue(nudLoopAIndexKpAVP, WKpavptemp)
    End Sub


#End Region

End Class
