''' <summary>
''' A dialog that recommends a current-sense network for one of four sense types and can copy the
''' result into the Loop A or Loop B controls of frmMain.frmTahoeCurrentSense. Load picks the sense
''' type from that form's Loop A combos, and picking a type sets the shared LSB, MaxCode and
''' MaxIsense fields and shows or hides the matching controls. It then runs Action_48_2 and
''' Action_48_3 in that order. Action_48_2 derives TauLDCR and recommended Rb/Rc and pushes them
''' into nudSSNRb/nudSSNRc, and Action_48_3 reads those spinners back to compute network tau, tau
''' margin, gain and digitized maximum current. Closing the form by the user only hides it, so the
''' same instance and its values persist.
''' </summary>
Public Class TahoeCurrentSenseDesignTool

    ''' <summary>
    ''' Indexes of cboCurrentSenseType items that every branch compares SelectedIndex against, so
    ''' the combo's item order must match these values, and the item texts must match the Select
    ''' Case strings in the copy buttons.
    ''' </summary>
    Dim CSTDCR As Integer = 0
    Dim CSTTravelerVoyager As Integer = 1
    Dim CSTBigRock As Integer = 2
    Dim CSTSenseResistor As Integer = 3

    ''' <summary>
    ''' The defaults equal the DCR and sense-resistor settings; the type-change handler overwrites
    ''' all three on every selection before either calculation reads them.
    ''' </summary>
    Dim LSB As Single = 0.15
    Dim MaxCode As Integer = 200
    Dim MaxIsense As Single = 30.0

    ''' <summary>
    ''' TauLDCR is written only by Action_48_2 for the DCR and BigRock types, and Action_48_3
    ''' divides by it for the tau margin, so Action_48_3 depends on Action_48_2 having run first.
    ''' </summary>
    Dim TauLDCR As Single = 0
    Dim TauNetwork As Single = 0

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Stays False until Load has chosen the initial type, so handlers that check it skip
    ''' recalculation while the form is still being set up.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Maps the Loop A pair (sense type, power stage) to this dialog's type: (0,0) gives DCR,
    ''' (0,other) gives Sense Resistor, (other,0) gives Traveler/Voyager and (other,other) gives
    ''' BigRock, the inverse of the copy buttons. Setting SelectedIndex raises the type-change
    ''' handler, which does not check FormLoaded and so runs both calculations here.
    ''' </summary>
    Private Sub TahoeInputSenseDesignTool_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If frmMain.frmTahoeCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0 Then
            If frmMain.frmTahoeCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                cboCurrentSenseType.SelectedIndex = 0
            Else
                cboCurrentSenseType.SelectedIndex = 3
            End If
        Else
            If frmMain.frmTahoeCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                cboCurrentSenseType.SelectedIndex = 1
            Else
                cboCurrentSenseType.SelectedIndex = 2
            End If
        End If

        ' Set last so any spinner ValueChanged events raised by the initial calculations are
        ' ignored by the handlers that test this flag.
        FormLoaded = True
    End Sub

#Region " Form Closing Routine "

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED makes Windows paint the form and all its child controls
            ' double-buffered, which reduces flicker when a type change toggles the visibility of
            ' dozens of controls at once.
            cp.ExStyle = cp.ExStyle Or &H2000000     ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Cancels every close except Windows shutdown, Application.Exit and owner closing, so the
    ''' close button only hides the form and its entered values remain for the next time it is
    ''' shown.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
            e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
            e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        Me.Hide()

    End Sub

#End Region

    ''' <summary>
    ''' DCR and BigRock show the full tau network and differ only in LSB, MaxCode and MaxIsense.
    ''' Sense Resistor keeps Rb/Rc but hides Cb and tau, and the last branch hides the whole network
    ''' and reuses the DCR input as a gain in mV/A.
    ''' </summary>
    Private Sub cboCurrentSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrentSenseType.SelectedIndexChanged

        ' If the index matches none of the four constants, the previous picture stays.
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseDCR
        ElseIf cboCurrentSenseType.SelectedIndex = CSTTravelerVoyager Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseTravelerVoyager
        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseBigRock
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            picCurrentSenseType.Image = My.Resources.DCRSenseShunt
        End If

        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            '---------------------------------------------------------------------------------------
            'Input Sense Design Variables
            '---------------------------------------------------------------------------------------
            LSB = 0.15
            MaxCode = 200
            MaxIsense = 30.0
            lblTauMargin.Visible = True
            nudTauMargin.Visible = True
            lblTauMarginUnit.Visible = True
            lblRecCb.Visible = True
            cboRecCb.Visible = True
            lblRecCbUnit.Visible = True
            lblRecRb.Visible = True
            txtRecRb.Visible = True
            lblRecRbUnit.Visible = True
            lblRecRc.Visible = True
            txtRecRc.Visible = True
            lblRecRcUnit.Visible = True
            lblSSNCb.Visible = True
            txtSSNCb.Visible = True
            lblSSNCbUnit.Visible = True
            lblSSNRb.Visible = True
            nudSSNRb.Visible = True
            lblSSNRbUnit.Visible = True
            lblSSNRc.Visible = True
            nudSSNRc.Visible = True
            lblSSNRcUnit.Visible = True
            chkUseRc.Visible = True
            chkUseRc.Text = "Use Rc"
            lblTauLDCR.Visible = True
            txtTauLDCR.Visible = True
            lblTauLDCRUnit.Visible = True
            lblTauNetwork.Visible = True
            txtTauNetwork.Visible = True
            lblTauNetworkUnit.Visible = True
            lblTauMarginCalculated.Visible = True
            txtTauMarginCalculated.Visible = True
            lblTauMarginCalculatedUnit.Visible = True
            lblDCR.Text = "DCR"
            ' Each branch sets both the text and the position of this label, so switching between
            ' types always restores the matching layout.
            lblDCR.Location = New Point(91, 68)
            lblDCRUnit.Text = "mΩ"

        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            '---------------------------------------------------------------------------------------
            'Input Sense Design Variables
            '---------------------------------------------------------------------------------------
            LSB = 1.45
            MaxCode = 293
            MaxIsense = 38.812786
            lblTauMargin.Visible = True
            nudTauMargin.Visible = True
            lblTauMarginUnit.Visible = True
            lblRecCb.Visible = True
            cboRecCb.Visible = True
            lblRecCbUnit.Visible = True
            lblRecRb.Visible = True
            txtRecRb.Visible = True
            lblRecRbUnit.Visible = True
            lblRecRc.Visible = True
            txtRecRc.Visible = True
            lblRecRcUnit.Visible = True
            lblSSNCb.Visible = True
            txtSSNCb.Visible = True
            lblSSNCbUnit.Visible = True
            lblSSNRb.Visible = True
            nudSSNRb.Visible = True
            lblSSNRbUnit.Visible = True
            lblSSNRc.Visible = True
            nudSSNRc.Visible = True
            lblSSNRcUnit.Visible = True
            chkUseRc.Visible = True
            chkUseRc.Text = "Use Rc"
            lblTauLDCR.Visible = True
            txtTauLDCR.Visible = True
            lblTauLDCRUnit.Visible = True
            lblTauNetwork.Visible = True
            txtTauNetwork.Visible = True
            lblTauNetworkUnit.Visible = True
            lblTauMarginCalculated.Visible = True
            txtTauMarginCalculated.Visible = True
            lblTauMarginCalculatedUnit.Visible = True
            lblDCR.Text = "DCR"
            lblDCR.Location = New Point(91, 68)
            lblDCRUnit.Text = "mΩ"

        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            '---------------------------------------------------------------------------------------
            'Input Sense Design Variables
            '---------------------------------------------------------------------------------------
            LSB = 0.15
            MaxCode = 200
            MaxIsense = 30.0
            lblTauMargin.Visible = False
            nudTauMargin.Visible = False
            lblTauMarginUnit.Visible = False
            lblRecCb.Visible = False
            cboRecCb.Visible = False
            lblRecCbUnit.Visible = False
            lblRecRb.Visible = True
            txtRecRb.Visible = True
            lblRecRbUnit.Visible = True
            lblRecRc.Visible = True
            txtRecRc.Visible = True
            lblRecRcUnit.Visible = True
            lblSSNCb.Visible = False
            txtSSNCb.Visible = False
            lblSSNCbUnit.Visible = False
            lblSSNRb.Visible = True
            nudSSNRb.Visible = True
            lblSSNRbUnit.Visible = True
            lblSSNRc.Visible = True
            nudSSNRc.Visible = True
            lblSSNRcUnit.Visible = True
            chkUseRc.Visible = True
            chkUseRc.Text = "Use Rc/Rb"
            lblTauLDCR.Visible = False
            txtTauLDCR.Visible = False
            lblTauLDCRUnit.Visible = False
            lblTauNetwork.Visible = False
            txtTauNetwork.Visible = False
            lblTauNetworkUnit.Visible = False
            lblTauMarginCalculated.Visible = False
            txtTauMarginCalculated.Visible = False
            lblTauMarginCalculatedUnit.Visible = False
            lblDCR.Text = "Resistor"
            lblDCR.Location = New Point(9, 68)
            lblDCRUnit.Text = "mΩ"

        Else
            '---------------------------------------------------------------------------------------
            'Input Sense Design Variables
            '---------------------------------------------------------------------------------------
            LSB = 1.45
            ' Reached for index 1 and also for no selection (-1). It keeps the BigRock LSB and
            ' MaxCode but uses MaxIsense 425 instead of 38.812786.
            MaxCode = 293
            MaxIsense = 425.0
            lblTauMargin.Visible = False
            nudTauMargin.Visible = False
            lblTauMarginUnit.Visible = False
            lblRecCb.Visible = False
            cboRecCb.Visible = False
            lblRecCbUnit.Visible = False
            lblRecRb.Visible = False
            txtRecRb.Visible = False
            lblRecRbUnit.Visible = False
            lblRecRc.Visible = False
            txtRecRc.Visible = False
            lblRecRcUnit.Visible = False
            lblSSNCb.Visible = False
            txtSSNCb.Visible = False
            lblSSNCbUnit.Visible = False
            lblSSNRb.Visible = False
            nudSSNRb.Visible = False
            lblSSNRbUnit.Visible = False
            lblSSNRc.Visible = False
            nudSSNRc.Visible = False
            lblSSNRcUnit.Visible = False
            ' Only the visibility changes here; the checked state is kept, and Action_48_3 ignores
            ' it for this type.
            chkUseRc.Visible = False
            lblTauLDCR.Visible = False
            txtTauLDCR.Visible = False
            lblTauLDCRUnit.Visible = False
            lblTauNetwork.Visible = False
            txtTauNetwork.Visible = False
            lblTauNetworkUnit.Visible = False
            lblTauMarginCalculated.Visible = False
            txtTauMarginCalculated.Visible = False
            lblTauMarginCalculatedUnit.Visible = False
            ' In this mode nudDCR holds a gain rather than a resistance, and Action_48_3 divides
            ' LSB by it directly.
            lblDCR.Text = "Current Sense Gain"
            lblDCR.Location = New Point(9, 68)
            lblDCRUnit.Text = "mV/A"
        End If

        ' The order is required because Action_48_2 writes TauLDCR and the Rb/Rc spinners that
        ' Action_48_3 reads.
        Action_48_2()
        Action_48_3()
    End Sub

    ''' <summary>
    ''' Computes the per-phase design current and the recommended pickup resistors from the
    ''' operating-point spinners. Results are shown divided by 1000, and Action_48_3 and the copy
    ''' buttons multiply the spinner values back by 1000.
    ''' </summary>
    Private Sub Action_48_2()

        Dim Vout As Single = CSng(nudVout.Value)
        Dim Vin As Single = CSng(nudVin.Value)
        Dim Fsw As Integer = CInt(nudFsw.Value)
        ' CInt rounds any fractional spinner value, so Fsw and L are used as whole numbers.
        Dim L As Integer = CInt(nudL.Value)
        Dim DCR As Single = CSng(nudDCR.Value)
        Dim Cb As Single = 0.0
        Dim DesiredImax As Single

        '---------------------------------------------------------------------------------------
        'Recommended Sense Components Calculations
        '---------------------------------------------------------------------------------------
        If cboRecCb.SelectedItem = Nothing Then
            Cb = 0.47
        Else
            Cb = CSng(cboRecCb.SelectedItem.ToString)
        End If

        ' Half the inductor ripple plus 1.05 times the per-phase share of the total, with Fsw
        ' scaled by 1000 and L by 1e-9. For example, Vout 1, Vin 12, Fsw 500, L 200, total 60 and
        ' 2 phases give 9.17/2 = 4.58 plus 31.5, which is 36.08.
        DesiredImax = CSng(CSng((1 - (Vout / Vin)) / (Fsw * 1000) * Vout / (L * 10 ^ -9)) / 2 + 1.05 * CDbl(nudDesiredImax.Value) / CDbl(nudNumberOfPhases.Value))
        txtDesiredImax.Text = Format(DesiredImax, "0.00")

        Dim Risen As Single
        'Determine pick up resistor Rb when Rc is not used
        Dim RecRbWithoutRc As Single
        Dim RecRcWithoutRb As Single
        Dim TotalRecR As Single
        Dim RecRbWithRc As Single
        Dim RecRcWithRb As Single

        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            ' Risen is the divider ratio needed to keep the sensed signal within MaxIsense. For
            ' example, with MaxIsense 30, DesiredImax 36.08 and DCR 0.5 it is about 1.13, so no Rc
            ' is needed; with DCR 1.0 it is 30/53.04, about 0.566.
            Risen = MaxIsense / (1.47 * DesiredImax * DCR)
            TauLDCR = L / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00")

            ' At 1 or more, Rb alone sets the tau (Rb×Cb equals L/DCR plus the margin). Below 1,
            ' Rc = target/(1−R) and Rb = Rc(1−R)/R, so Rc/(Rb+Rc) equals R and Rb∥Rc still equals
            ' the target. For example, L 200, Cb 0.47, DCR 1 and R 0.566 give Rc 979.6 and Rb
            ' 752.4, shown as 0.98 and 0.75.
            If Risen >= 1 Then
                txtRecRc.Text = "N/A"
                RecRbWithoutRc = L / (Cb * DCR) * CSng(1 + nudTauMargin.Value / 100)
                txtRecRb.Text = Format(RecRbWithoutRc / 1000, "0.00")
            Else
                RecRcWithoutRb = L / (Cb * DCR) * CSng(1 + nudTauMargin.Value / 100) / (1 - Risen)
                txtRecRc.Text = Format(RecRcWithoutRb / 1000, "0.00")
                TotalRecR = (1 - Risen) / Risen * RecRcWithoutRb
                txtRecRb.Text = Format(TotalRecR / 1000, "0.00")
            End If
        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            Risen = CSng(MaxIsense / (1.47 * DesiredImax * DCR))
            TauLDCR = L / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00")

            If Risen >= 1 Then
                txtRecRc.Text = "N/A"
                RecRbWithoutRc = L / (Cb * DCR) * CSng(1 + nudTauMargin.Value / 100)
                txtRecRb.Text = Format(RecRbWithoutRc / 1000, "0.00")
            Else
                RecRcWithoutRb = L / (Cb * DCR) * CSng(1 + nudTauMargin.Value / 100) / (1 - Risen)
                txtRecRc.Text = Format(RecRcWithoutRb / 1000, "0.00")
                TotalRecR = (1 - Risen) / Risen * RecRcWithoutRb
                txtRecRb.Text = Format(TotalRecR / 1000, "0.00")
            End If
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            ' For a sense resistor, the divider is chosen so that Rb+Rc is 100 and Rc/(Rb+Rc)
            ' equals Risen. For example, Risen 0.6 shows Rc 0.06 and Rb 0.04. At 1 or more, Rb is
            ' shown as 0 and Rc as N/A.
            Risen = CSng(MaxIsense / (1.1 * DesiredImax * DCR))

            If Risen >= 1 Then
                txtRecRc.Text = "N/A"
                txtRecRb.Text = "0"
            Else
                RecRcWithRb = Risen * 100
                txtRecRc.Text = Format(RecRcWithRb / 1000, "0.00")
                RecRbWithRc = (1 - Risen) * 100
                txtRecRb.Text = Format(RecRbWithRc / 1000, "0.00")
            End If
        End If

        ' For Traveler/Voyager no branch above runs, so the Rec texts keep what an earlier type
        ' left and are still pushed here. Rc is copied only when it holds a number, so N/A leaves
        ' nudSSNRc at its previous value.
        If txtRecRc.Text <> "NaN" Then
            UtilityModule.SetValue(nudSSNRb, CSng(txtRecRb.Text))
        End If
        If txtRecRc.Text <> "N/A" And txtRecRc.Text <> "NaN" Then
            UtilityModule.SetValue(nudSSNRc, CSng(txtRecRc.Text))
        End If

    End Sub

    ''' <summary>
    ''' Recomputes network tau, tau margin, sense gain and digitized maximum current from the Rb/Rc
    ''' spinners, which are scaled by 1000 and rounded to integers, and from the Cb selection.
    ''' </summary>
    Private Sub Action_48_3()
        Dim Rb As Integer = CInt(nudSSNRb.Value * 1000)
        Dim Rc As Integer = CInt(nudSSNRc.Value * 1000)
        Dim Cb As Single = 0.47
        If cboRecCb.SelectedItem IsNot Nothing Then Cb = CSng(cboRecCb.SelectedItem.ToString)
        Dim DCR As Single = CSng(nudDCR.Value)
        Dim ISenseGain As Single = 0.0

        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            '---------------------------------------------------------------------------------------
            'Network Characteristics
            '---------------------------------------------------------------------------------------
            'tau and Isense
            If chkUseRc.Checked Then
                ' Rb∥Rc×Cb. CLng makes the resistor product use Long arithmetic, so large Integer
                ' resistances cannot overflow before the division. For example, Rb 750, Rc 980 and
                ' Cb 0.47 give about 199.7.
                TauNetwork = CLng(Rb) * Rc / (Rb + Rc) * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ' With the divider, the gain grows by 1/(Rc/(Rc+Rb)). For example, LSB 0.15, DCR 1
                ' and a ratio of 0.566 give about 0.265.
                ISenseGain = LSB / (DCR * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            Else
                TauNetwork = Rb * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ISenseGain = LSB / DCR
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            End If

            ' A percentage to compare with nudTauMargin. For example, 199.7 against a TauLDCR of
            ' 200 gives about −0.15, because the recommended resistors were rounded to two
            ' decimals for display.
            Dim TauMargin As Single = (TauNetwork / TauLDCR - 1) * 100
            txtTauMarginCalculated.Text = Format(TauMargin, "0.00")
            ' Because LSB×MaxCode (0.15×200) equals MaxIsense 30, this reduces to
            ' 30/(1.47×DCR×ratio). It returns DesiredImax when the divider ratio equals
            ' Action_48_2's Risen, for example 0.265×200/1.47 ≈ 36.05 against 36.08.
            Dim ImaxDigitized As Single = CSng(ISenseGain * MaxCode / 1.47)
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")

        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            If chkUseRc.Checked Then
                TauNetwork = CLng(Rb) * Rc / (Rb + Rc) * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ' Same as the DCR formulas, except the gain denominator carries the extra 17.24
                ' factor.
                ISenseGain = LSB / (DCR * 17.24 * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            Else
                TauNetwork = Rb * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ISenseGain = LSB / (DCR * 17.24)
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            End If

            Dim TauMargin As Single = (TauNetwork / TauLDCR - 1) * 100

            txtTauMarginCalculated.Text = Format(TauMargin, "0.00")

            ' Uses the BigRock LSB and MaxCode with an added 1.32 factor, so the DCR identity with
            ' DesiredImax does not carry over here.
            Dim ImaxDigitized As Single = CSng(ISenseGain * MaxCode * 1.32 / 1.47)

            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")

        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then

            If chkUseRc.Checked Then
                ' The same identity as DCR holds with 1.1 in place of 1.47, because LSB×MaxCode
                ' again equals MaxIsense 30.
                ISenseGain = LSB / (DCR * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            Else
                ISenseGain = LSB / DCR
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            End If

            Dim ImaxDigitized As Single = CSng(ISenseGain * MaxCode / 1.1)
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")
        Else
            ' Traveler/Voyager: the DCR spinner holds a gain. For example, 5 gives 1.45/5 = 0.29
            ' and a digitized maximum of 0.29×293/1.05 ≈ 80.9.
            ISenseGain = LSB / DCR
            txtISenseGain.Text = Format(ISenseGain, "0.00")

            Dim ImaxDigitized As Single = CSng(ISenseGain * MaxCode / 1.05)
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")
        End If

    End Sub

#Region "Event Handlers"

    ''' <summary>
    ''' These inputs call only Action_48_2. The network results follow only through
    ''' nudSSN_ValueChanged, and only if the recommended Rb/Rc actually change the spinner values.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDesiredImax.ValueChanged, nudVin.ValueChanged, nudVout.ValueChanged, nudNumberOfPhases.ValueChanged, nudFsw.ValueChanged, nudL.ValueChanged, nudTauMargin.ValueChanged
        If FormLoaded Then Action_48_2()
    End Sub

    ''' <summary>
    ''' DCR enters both the recommendation and the gain, so both calculations run, in the required
    ''' order.
    ''' </summary>
    Private Sub nudDCR_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDCR.ValueChanged
        If FormLoaded Then
            Action_48_2()
            Action_48_3()
        End If
    End Sub

    Private Sub nudSSN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSSNRc.ValueChanged, nudSSNRb.ValueChanged
        If FormLoaded Then Action_48_3()
    End Sub

    ''' <summary>
    ''' Controls(1) of a NumericUpDown is its text box. If the user blanks it, the current Value is
    ''' written back with as many decimals as DecimalPlaces; for example, 2 places pads "0." to
    ''' "0.00".
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDCR.Leave, nudDesiredImax.Leave, nudFsw.Leave, nudL.Leave, nudNumberOfPhases.Leave, nudSSNRb.Leave, nudSSNRc.Leave, nudTauMargin.Leave, nudVin.Leave, nudVout.Leave

        Dim nudSender As NumericUpDown = DirectCast(sender, NumericUpDown)

        If nudSender.Controls(1).Text = "" Then
            nudSender.Controls(1).Text = Format(nudSender.Value, "0.".PadRight(nudSender.DecimalPlaces + 2, "0"c))
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one does not check FormLoaded. It recalculates first and
    ''' then enables the Rc spinner only while Rc is in use.
    ''' </summary>
    Private Sub chkUseRc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseRc.CheckedChanged
        Action_48_3()
        If chkUseRc.Checked Then
            nudSSNRc.Enabled = True
        Else
            nudSSNRc.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A new Cb changes the recommended resistors, so Action_48_2 reruns, and the chosen value is
    ''' mirrored into txtSSNCb. Action_48_3 is not called directly, although it reads Cb.
    ''' </summary>
    Private Sub cboRecCb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecCb.SelectedIndexChanged
        If FormLoaded Then
            Action_48_2()
            txtSSNCb.Text = cboRecCb.SelectedItem.ToString
        End If
    End Sub

    ''' <summary>
    ''' Picks the target settings from the item text. The sense-type and power-stage indexes written
    ''' here are the pairs Load maps back to this type, so reopening the dialog reselects it. Rb and
    ''' Rc are multiplied back to raw units, and the gain is parsed from its two-decimal display
    ''' text. Traveler/Voyager copies only the gain, and the Cb combo is always set to index 0.
    ''' </summary>
    Private Sub btnCoppyLoopA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoppyLoopA.Click
        'Copy to Loop A
        Select Case cboCurrentSenseType.SelectedItem.ToString
            Case "DCR"
                frmMain.frmTahoeCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.cboLoopACb.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.nudLoopARb.Value = nudSSNRb.Value * 1000
                frmMain.frmTahoeCurrentSense.nudLoopARc.Value = nudSSNRc.Value * 1000
                frmMain.frmTahoeCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                frmMain.frmTahoeCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)
            Case "Traveler/Voyager"
                frmMain.frmTahoeCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)
            Case "BigRock"
                frmMain.frmTahoeCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.cboLoopACb.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.nudLoopARb.Value = nudSSNRb.Value * 1000
                frmMain.frmTahoeCurrentSense.nudLoopARc.Value = nudSSNRc.Value * 1000
                frmMain.frmTahoeCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                frmMain.frmTahoeCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)
            Case "Sense Resistor"
                frmMain.frmTahoeCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.nudLoopARb.Value = nudSSNRb.Value * 1000
                frmMain.frmTahoeCurrentSense.nudLoopARc.Value = nudSSNRc.Value * 1000
                frmMain.frmTahoeCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                frmMain.frmTahoeCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the Loop A copy exactly, but writes the Loop B controls.
    ''' </summary>
    Private Sub btnCopyLoopB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyLoopB.Click
        'Copy to Loop B
        Select Case cboCurrentSenseType.SelectedItem.ToString
            Case "DCR"
                frmMain.frmTahoeCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.cboLoopBPowerStage.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.cboLoopBCb.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.nudLoopBRb.Value = nudSSNRb.Value * 1000
                frmMain.frmTahoeCurrentSense.nudLoopBRc.Value = nudSSNRc.Value * 1000
                frmMain.frmTahoeCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                frmMain.frmTahoeCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)
            Case "Traveler/Voyager"
                frmMain.frmTahoeCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.cboLoopBPowerStage.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)
            Case "BigRock"
                frmMain.frmTahoeCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.cboLoopBPowerStage.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.cboLoopBCb.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.nudLoopBRb.Value = nudSSNRb.Value * 1000
                frmMain.frmTahoeCurrentSense.nudLoopBRc.Value = nudSSNRc.Value * 1000
                frmMain.frmTahoeCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                frmMain.frmTahoeCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)
            Case "Sense Resistor"
                frmMain.frmTahoeCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 0
                frmMain.frmTahoeCurrentSense.cboLoopBPowerStage.SelectedIndex = 1
                frmMain.frmTahoeCurrentSense.nudLoopBRb.Value = nudSSNRb.Value * 1000
                frmMain.frmTahoeCurrentSense.nudLoopBRc.Value = nudSSNRc.Value * 1000
                frmMain.frmTahoeCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                frmMain.frmTahoeCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the help document registered for this tool through HelpDocuments.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'Launch the help
        HelpDocuments.LaunchHelpFile(TahoeHelpDocumentsModule.TahoeHelpDocuments.CurrentSenseDesignTool)
    End Sub

#End Region

End Class
