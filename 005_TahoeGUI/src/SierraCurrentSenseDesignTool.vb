' Sizes the current-sense network for one of four sense topologies, shows the resulting sense gain
' and digitized maximum current, and copies the chosen values into loop A or loop B of the main
' form's current-sense page. Picking a topology sets the shared LSB, MaxCode and MaxIsense
' constants and the visible controls, then runs Action_48_2 and Action_48_3 in that order.
' Action_48_2 derives the per-phase peak current and the recommended Rb/Rc, stores TauLDCR and
' passes the recommendations to SetValue for the SSN up-downs. Action_48_3 reads those up-downs
' and TauLDCR to compute the network time constant, its margin, the gain and the digitized limit.
' FormLoaded keeps most value-changed handlers idle until Load has picked the starting topology
' from the main form.
Partial Public Class SierraCurrentSenseDesignTool

    ''' <summary>
    ''' These four values are item indices of cboCurrentSenseType, and every branch below compares
    ''' SelectedIndex against them, so the combo's item order must stay DCR, Traveler/Voyager,
    ''' BigRock, Sense Resistor.
    ''' </summary>
    Private CSTDCR As Integer = 0
    Private CSTTravelerVoyager As Integer = 1
    Private CSTBigRock As Integer = 2
    Private CSTSenseResistor As Integer = 3

    ''' <summary>
    ''' Per-topology constants, rewritten on every topology change; the initial values match the DCR
    ''' case. Action_48_2 uses MaxIsense to size the divider ratio, and Action_48_3 uses LSB and
    ''' MaxCode for the gain and digitized limit.
    ''' </summary>
    Private LSB As Single = 0.15
    Private MaxCode As Integer = 200
    Private MaxIsense As Single = 30.0

    ''' <summary>
    ''' Written by Action_48_2 and read by Action_48_3's margin, so Action_48_2 must run first;
    ''' while it is still 0.0 the margin is not a finite number.
    ''' </summary>
    Private TauLDCR As Single = 0.0
    Private TauNetwork As Single = 0.0

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until Load finishes, so the gated handlers ignore events raised while the
    ''' starting values are being set.
    ''' </summary>
    Private FormLoaded As Boolean = False

    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub SierraInputSenseDesignTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Maps the main form's loop A type/power-stage pair to a topology: 0/0 is DCR, 0/other is
        ' Sense Resistor, other/0 is Traveler/Voyager and other/other is BigRock. This is the
        ' reverse of the mapping used by the copy buttons.
        If frmMain.frmSierraCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0 Then
            If frmMain.frmSierraCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                cboCurrentSenseType.SelectedIndex = 0
            Else
                cboCurrentSenseType.SelectedIndex = 3
            End If

        Else
            If frmMain.frmSierraCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                cboCurrentSenseType.SelectedIndex = 1
            Else
                cboCurrentSenseType.SelectedIndex = 2
            End If
        End If

        ' Set only after the index is assigned: the topology handler is not gated and still runs
        ' both calculations, while the other input handlers stay idle during startup.
        FormLoaded = True

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED double-buffers painting of the form and all its children, which
            ' reduces flicker when the topology handler toggles dozens of controls at once.
            cp.ExStyle = cp.ExStyle Or &H2000000 ' Turn on WS_EX_COMPOSITED 
            Return cp
        End Get
    End Property

    Private Sub cboCurrentSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrentSenseType.SelectedIndexChanged

        'Update the image
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseDCR
        ElseIf cboCurrentSenseType.SelectedIndex = CSTTravelerVoyager Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseTravelerVoyager
        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseBigRock
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            picCurrentSenseType.Image = My.Resources.DCRSenseShunt
        End If

        'Update the group box and the unit parameters
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then

            LSB = 0.15
            MaxCode = 200
            MaxIsense = 30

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

        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then

            LSB = 1.75
            MaxCode = 371
            MaxIsense = 59.36073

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

            LSB = 0.15
            MaxCode = 200
            MaxIsense = 30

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
            LSB = 1.75
            MaxCode = 371
            MaxIsense = 650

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
            lblDCR.Text = "Current Sense Gain"
            lblDCR.Location = New Point(9, 68)
            lblDCRUnit.Text = "mV/A"

        End If

        ' Order matters: Action_48_2 refreshes TauLDCR and the SSN up-downs that Action_48_3
        ' reads.
        Action_48_2()
        Action_48_3()

    End Sub


    Private Sub Action_48_2()

        ' Fsw and L are held as Integer, so fractional up-down values are rounded before use.
        Dim Vout As Single = nudVout.Value
        Dim Vin As Single = nudVin.Value
        Dim Fsw As Integer = nudFsw.Value
        Dim L As Integer = nudL.Value
        Dim DCR As Single = nudDCR.Value
        Dim RecCb As Single = 0.0

        ' With no capacitor chosen yet, 0.22 is used, the same default Action_48_3 falls back to.
        If cboRecCb.SelectedItem = Nothing Then
            RecCb = 0.22
        Else
            RecCb = CSng(cboRecCb.SelectedItem.ToString())
        End If

        ' Half the peak-to-peak inductor ripple plus 105% of the per-phase DC current. For
        ' example, Vout=1, Vin=12, Fsw=500, L=150 and 100 A over 4 phases give
        ' 0.91667/500000*1/150e-9/2 = 6.11, plus 1.05*100/4 = 26.25, for 32.36.
        Dim DesiredImax As Single = ((1 - (Vout / Vin)) / (Fsw * 1000) * Vout / (L * 10 ^ -9) / 2) + (1.05 * CDbl(nudDesiredImax.Value) / CDbl(nudNumberOfPhases.Value))
        txtDesiredImax.Text = Format(DesiredImax, "0.00")

        If cboCurrentSenseType.SelectedIndex = CSTDCR Then

            ' RcDCR is the fraction k = Rc/(Rb+Rc) needed so the peak current maps onto MaxIsense
            ' with a 1.47 factor. With MaxIsense=30, Imax=32.36 and DCR=1, k = 30/(1.47*32.36) =
            ' 0.6307.
            Dim RcDCR As Single = MaxIsense / (1.47 * DesiredImax * DCR)
            TauLDCR = L / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00")

            'Determine Rc, if 0 set Rb to L/R*RecCb, else calculate Rc
            If RcDCR >= 1.0 Then
                txtRecRc.Text = "N/A"
                Dim RecRbDCR As Single = L / (RecCb * DCR) * (1 + (nudTauMargin.Value / 100))
                txtRecRb.Text = Format(RecRbDCR, "0")
            Else
                ' Rc = tau*(1+margin)/(Cb*(1-k)) and Rb = (1-k)/k*Rc make Rb parallel Rc equal to
                ' tau*(1+margin)/Cb while keeping Rc/(Rb+Rc) = k. For example, L=150, DCR=1,
                ' Cb=0.22, margin 10% and k=0.6307 give Rc≈2031 and Rb≈1189, whose parallel value
                ' is 750.
                Dim RecRcDCR As Single = L / (RecCb * DCR) * (1 + (nudTauMargin.Value / 100)) / (1.0 - RcDCR)
                txtRecRc.Text = Format(RecRcDCR, "0")
                Dim RecRbDCR As Single = (1.0 - RcDCR) / RcDCR * RecRcDCR
                txtRecRb.Text = Format(RecRbDCR, "0")
            End If

        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then

            ' BigRock uses the same formulas as DCR; only MaxIsense differs, and that changes k.
            Dim RcDCR As Single = MaxIsense / (1.47 * DesiredImax * DCR)
            TauLDCR = L / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00")

            'Determine Rc, if 0 set Rb to L/R*RecCb, else calculate Rc
            If RcDCR >= 1.0 Then
                txtRecRc.Text = "N/A"
                Dim RecRbDCR As Single = L / (RecCb * DCR) * (1 + (nudTauMargin.Value / 100))
                txtRecRb.Text = Format(RecRbDCR, "0")
            Else
                Dim RecRcDCR As Single = L / (RecCb * DCR) * (1 + (nudTauMargin.Value / 100)) / (1.0 - RcDCR)
                txtRecRc.Text = Format(RecRcDCR, "0")
                Dim RecRbDCR As Single = (1.0 - RcDCR) / RcDCR * RecRcDCR
                txtRecRb.Text = Format(RecRbDCR, "0")
            End If
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            ' A 1.1 factor replaces 1.47 here, and the divider is given as percentages, so Rc and
            ' Rb always sum to 100; for example, k=0.4 gives Rc=40 and Rb=60.
            Dim Rc As Single = MaxIsense / (1.1 * DesiredImax * DCR)

            If Rc >= 1.0 Then
                txtRecRc.Text = "N/A"
                txtRecRb.Text = "0"       'Set Rs = 0
            Else
                Dim RecRc As Single = Rc * 100
                txtRecRc.Text = Format(RecRc, "0")
                Dim RecRs As Single = (1.0 - Rc) * 100
                txtRecRb.Text = Format(RecRs, "0")
            End If
        End If

        ' For Traveler/Voyager no branch above writes the text boxes, so the values passed here
        ' are whatever those boxes already hold.
        If txtRecRc.Text <> "NaN" Then
            SetValue(nudSSNRb, txtRecRb.Text)
        End If

        ' Rc is passed on only when it is numeric, leaving the Rc up-down untouched for the
        ' Rb-only case.
        If txtRecRc.Text <> "N/A" And txtRecRc.Text <> "NaN" Then
            SetValue(nudSSNRc, txtRecRc.Text)
        End If
    End Sub

    Private Sub Action_48_3()

        ' Rb and Rc come from the SSN up-downs, not from Action_48_2's text, so values the user
        ' edits by hand are what get evaluated.
        Dim Rb As Integer = nudSSNRb.Value
        Dim Rc As Integer = nudSSNRc.Value
        Dim Cb As Single = If(cboRecCb.SelectedItem Is Nothing, 0.22F, CSng(cboRecCb.SelectedItem.ToString()))
        Dim DCR As Single = nudDCR.Value
        Dim ISenseGain As Single = 0.0

        If cboCurrentSenseType.SelectedIndex = CSTDCR Then

            Dim TauMarginCalculated As Single
            Dim ImaxDigitized As Single

            'Calculate grounded time constant network 
            If chkUseRc.Checked Then
                ' CLng makes Rb*Rc a Long product so that large resistor pairs cannot overflow
                ' Integer. The result is the parallel resistance times Cb, and it is NaN if both
                ' Rb and Rc are zero.
                TauNetwork = CLng(Rb) * Rc / (Rb + Rc) * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ' The divider Rc/(Rc+Rb) scales down the sensed voltage, which raises the gain.
                ' With Rb=1189, Rc=2031 and DCR=1: 0.15/(1*0.6307) ≈ 0.238.
                ISenseGain = LSB / (DCR * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            Else
                TauNetwork = Rb * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ISenseGain = LSB / DCR
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            End If

            'Calculate margin
            TauMarginCalculated = (TauNetwork / TauLDCR - 1) * 100
            ' Margin is the percent by which the network time constant exceeds L/DCR. For example,
            ' 1189∥2031*0.22 ≈ 165 against TauLDCR=150 gives 10.00.
            txtTauMarginCalculated.Text = Format(TauMarginCalculated, "0.00")

            ' With the recommended values this reproduces the Action_48_2 peak current, because
            ' LSB*MaxCode = 0.15*200 = 30 = MaxIsense: 0.238*200/1.47 ≈ 32.36.
            ImaxDigitized = ISenseGain * MaxCode / 1.47
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")

        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then

            Dim TauMarginCalculated As Single
            Dim ImaxDigitized As Single

            'Calculate grounded time constant network 
            If chkUseRc.Checked Then
                ' Same parallel-network time constant as DCR; only the gain and digitized-limit
                ' formulas differ.
                TauNetwork = CLng(Rb) * Rc / (Rb + Rc) * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ' BigRock divides by an extra 17.24 on top of the DCR and divider ratio.
                ISenseGain = LSB / (DCR * 17.24 * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            Else
                TauNetwork = Rb * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                ISenseGain = LSB / (DCR * 17.24)
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            End If

            'Calculate margin
            TauMarginCalculated = (TauNetwork / TauLDCR - 1) * 100
            txtTauMarginCalculated.Text = Format(TauMarginCalculated, "0.00")

            ' BigRock's digitized limit also carries a 1.32 factor alongside the 1.47 used for
            ' DCR.
            ImaxDigitized = ISenseGain * MaxCode * 1.32 / 1.47
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")

        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            Dim ImaxDigitized As Single
            ' The gain uses the Rc/(Rc+Rb) divider only when the checkbox is set; otherwise the
            ' resistor value alone scales LSB.
            If chkUseRc.Checked Then
                'Calculate Isense Gain
                ISenseGain = LSB / (DCR * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            Else
                'Calculate Isense Gain
                ISenseGain = LSB / DCR
                txtISenseGain.Text = Format(ISenseGain, "0.00")
            End If

            ' Uses the same 1.1 factor as Action_48_2's sense-resistor branch, so the recommended
            ' divider maps the peak current back onto roughly the same value.
            ImaxDigitized = ISenseGain * MaxCode / 1.1
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")
        Else
            'Calculate Isense Gain
            ISenseGain = LSB / (DCR)
            txtISenseGain.Text = Format(ISenseGain, "0.00")

            ' The DCR box holds a gain in mV/A here. For example, LSB=1.75 and an input of 5 give
            ' a gain of 0.35 and 0.35*371/1.05 ≈ 123.67.
            Dim ImaxDigitized As Single = ISenseGain * MaxCode / 1.05
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00")

        End If


    End Sub

    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudL.ValueChanged, nudNumberOfPhases.ValueChanged, nudFsw.ValueChanged, nudDesiredImax.ValueChanged, nudVin.ValueChanged, nudVout.ValueChanged, _
                                                                                                                                    nudTauMargin.ValueChanged
        ' These inputs only change the recommendations, so only Action_48_2 is run here.
        If FormLoaded = True Then
            Action_48_2()
        End If
    End Sub

    Private Sub nudDCR_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDCR.ValueChanged
        ' DCR affects both the recommendations and the gain, so both calculations run, in
        ' dependency order.
        If FormLoaded = True Then
            Action_48_2()
            Action_48_3()
        End If
    End Sub

    Private Sub nudSSN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSSNRb.ValueChanged, nudSSNRc.ValueChanged
        If FormLoaded = True Then
            ' Editing the SSN values changes only the evaluated network, not the recommendations.
            Action_48_3()
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSSNRb.Leave, nudSSNRc.Leave, nudL.Leave, nudNumberOfPhases.Leave, nudFsw.Leave, nudDesiredImax.Leave, nudVin.Leave, nudVout.Leave, _
                                                                                              nudDCR.Leave, nudTauMargin.Leave
        Dim nud As NumericUpDown = sender
        ' Controls(1) of a NumericUpDown is its edit box. If the user clears it and leaves, the
        ' current Value is written back with DecimalPlaces zeros; for example, 2 decimal places
        ' gives format "0.00".
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    Private Sub chkUseRc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseRc.CheckedChanged
        ' Not gated by FormLoaded, so toggling the box always recalculates; the Rc up-down is
        ' enabled only while Rc is in use.
        Action_48_3()

        If chkUseRc.Checked = True Then
            nudSSNRc.Enabled = True
        Else
            nudSSNRc.Enabled = False
        End If

    End Sub

    Private Sub cboRecCb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecCb.SelectedIndexChanged

        ' Gated so that filling the combo before Load completes does not trigger a calculation.
        If FormLoaded = True Then
            Action_48_2()
            ' Mirrors the chosen capacitor into the read-only SSN Cb display.
            txtSSNCb.Text = cboRecCb.SelectedItem.ToString()
        End If

    End Sub

    Private Sub btnCoppyLoopA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoppyLoopA.Click

        ' Matches on item text, so these strings must equal the combo's item texts exactly; an
        ' unmatched text copies nothing. Each case sets the main form's type/power-stage pair that
        ' Load maps back to the same topology.
        Select Case cboCurrentSenseType.SelectedItem.ToString()

            Case "DCR"

                frmMain.frmSierraCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0
                frmMain.frmSierraCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                frmMain.frmSierraCurrentSense.cboLoopACb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraCurrentSense.nudLoopARb.Value = nudSSNRb.Value
                frmMain.frmSierraCurrentSense.nudLoopARc.Value = nudSSNRc.Value
                frmMain.frmSierraCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked

                ' The gain is parsed back from its two-decimal text, so loop A receives the
                ' rounded value. Assigning outside the target up-down's Minimum/Maximum throws
                ' ArgumentOutOfRangeException.
                frmMain.frmSierraCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)

            Case "Traveler/Voyager"

                frmMain.frmSierraCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 1
                frmMain.frmSierraCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                ' Traveler/Voyager has no external network, so only the type, power stage and gain
                ' are copied.
                frmMain.frmSierraCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)

            Case "BigRock"

                frmMain.frmSierraCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 1
                frmMain.frmSierraCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                frmMain.frmSierraCurrentSense.cboLoopACb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraCurrentSense.nudLoopARb.Value = nudSSNRb.Value
                frmMain.frmSierraCurrentSense.nudLoopARc.Value = nudSSNRc.Value
                frmMain.frmSierraCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked

                frmMain.frmSierraCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)

            ' Cb is not copied for a sense resistor because the design uses no capacitor.
            Case "Sense Resistor"

                frmMain.frmSierraCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0
                frmMain.frmSierraCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                frmMain.frmSierraCurrentSense.nudLoopARb.Value = nudSSNRb.Value
                frmMain.frmSierraCurrentSense.nudLoopARc.Value = nudSSNRc.Value
                frmMain.frmSierraCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraCurrentSense.nudLoopAIsenGain.Value = CSng(txtISenseGain.Text)
        End Select


    End Sub

    Private Sub btnCopyLoopB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyLoopB.Click

        ' Same mapping and copies as the loop A button, applied to the loop B controls.
        Select Case cboCurrentSenseType.SelectedItem.ToString()

            Case "DCR"

                frmMain.frmSierraCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 0
                frmMain.frmSierraCurrentSense.cboLoopBPowerStage.SelectedIndex = 0
                frmMain.frmSierraCurrentSense.cboLoopBCb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraCurrentSense.nudLoopBRb.Value = nudSSNRb.Value
                frmMain.frmSierraCurrentSense.nudLoopBRc.Value = nudSSNRc.Value
                frmMain.frmSierraCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked

                frmMain.frmSierraCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)

            Case "Traveler/Voyager"

                frmMain.frmSierraCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
                frmMain.frmSierraCurrentSense.cboLoopBPowerStage.SelectedIndex = 0

                frmMain.frmSierraCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)

            Case "BigRock"

                frmMain.frmSierraCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
                frmMain.frmSierraCurrentSense.cboLoopBPowerStage.SelectedIndex = 1
                frmMain.frmSierraCurrentSense.cboLoopBCb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraCurrentSense.nudLoopBRb.Value = nudSSNRb.Value
                frmMain.frmSierraCurrentSense.nudLoopBRc.Value = nudSSNRc.Value
                frmMain.frmSierraCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked

                frmMain.frmSierraCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)

            Case "Sense Resistor"

                frmMain.frmSierraCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 0
                frmMain.frmSierraCurrentSense.cboLoopBPowerStage.SelectedIndex = 1

                frmMain.frmSierraCurrentSense.nudLoopBRb.Value = nudSSNRb.Value
                frmMain.frmSierraCurrentSense.nudLoopBRc.Value = nudSSNRc.Value
                frmMain.frmSierraCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)
        End Select

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Passes this tool's document identifier to LaunchHelpFile.
        LaunchHelpFile(SierraHelpDocuments.CurrentSenseDesignTool)
    End Sub
End Class
