''' <summary>
''' Sizes a current-sense network for one chosen sense type, shows the resulting gain and digitized
''' maximum current, and can copy the result into the Loop A or Loop B settings of
''' frmMain.frmSierraBCurrentSense. Choosing a sense type sets the scaling fields LSB, MaxCode and
''' MaxIsense and shows only the inputs that type uses. It then runs Action_48_2 and Action_48_3 in
''' that order. Action_48_2 turns the operating point into a target current and recommended Rb/Rc
''' values, pushes them into nudSSNRb and nudSSNRc, and stores TauLDCR. Action_48_3 reads the
''' entered resistors back and computes TauNetwork, the gain and the tau margin. FormLoaded keeps
''' the value-change handlers idle until the load handler has picked the starting type.
''' </summary>
Public Class SierraBCurrentSenseDesignTool

    ''' <summary>
    ''' Item indexes of cboCurrentSenseType, compared against SelectedIndex throughout, so the
    ''' combo's items must keep this order for the branches to match them; the copy handlers also
    ''' reuse CSTDCR and CSTTravelerVoyager as indexes into the Loop A/B sense-type combos.
    ''' </summary>
    Private CSTDCR As Integer = 0
    Private CSTTravelerVoyager As Integer = 1
    Private CSTBigRock As Integer = 2
    Private CSTSenseResistor As Integer = 3
    Private CSTDenali As Integer = 4

    ''' <summary>
    ''' Scaling for the selected type, reassigned on every type change; the defaults equal the DCR
    ''' and Sense Resistor values, where LSB*MaxCode = 0.15*200 = 30 = MaxIsense, which is why the
    ''' recommended divider returns the target current in Action_48_3.
    ''' </summary>
    Private LSB As Single = 0.15
    Private MaxCode As Integer = 200
    Private MaxIsense As Single = 30

    ''' <summary>
    ''' Shared between the two calculations: Action_48_2 sets TauLDCR (DCR and BigRock only) and
    ''' Action_48_3 divides TauNetwork by it, so Action_48_2 must run first; while TauLDCR is still
    ''' 0 the Single division yields Infinity or NaN rather than raising an error.
    ''' </summary>
    Private TauLDCR As Single = 0
    Private TauNetwork As Single = 0

    Private ControlDictionary As Dictionary(Of String, RegisterClass) = New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Raised only at the end of the load handler so ValueChanged events raised while the form is
    ''' set up do not start the calculations.
    ''' </summary>
    Private FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Picks the starting type from Loop A on the main current-sense form, the reverse of
    ''' btnCoppyLoopA_Click: type 0 with stage 0 gives DCR, type 0 with any other stage gives Sense
    ''' Resistor, otherwise stage 0, 1 and anything else give Traveler/Voyager, BigRock and Denali.
    ''' </summary>
    Private Sub SierraBInputSenseDesignTool_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If frmMain.frmSierraBCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0 Then
            If frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                cboCurrentSenseType.SelectedIndex = 0
            Else
                cboCurrentSenseType.SelectedIndex = 3
            End If
        Else
            If frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                cboCurrentSenseType.SelectedIndex = 1
            ElseIf frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 1 Then
                cboCurrentSenseType.SelectedIndex = 2
            Else
                cboCurrentSenseType.SelectedIndex = 4
            End If
        End If  'App Current Sense Type
        ' Setting SelectedIndex above raises SelectedIndexChanged when the index changes, and that
        ' handler has no FormLoaded check, so the first full calculation already ran before this
        ' flag is set.
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Returns the base class's creation parameters with one extra extended-style bit ORed in,
    ''' applied when the window handle is created; the other bits are kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim CP As System.Windows.Forms.CreateParams = MyBase.CreateParams
            CP.ExStyle = CP.ExStyle Or &H2000000
            Return CP
        End Get
    End Property


    ''' <summary>
    ''' Swaps the diagram, loads the scaling for the chosen type and shows only its fields: DCR and
    ''' BigRock show the tau and Cb fields, Sense Resistor keeps Rb/Rc without Cb or tau, Denali
    ''' keeps only Rb, and Traveler/Voyager shows none of them.
    ''' </summary>
    Private Sub cboCurrentSenseType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCurrentSenseType.SelectedIndexChanged

        'Put proper image
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseDCR
        ElseIf cboCurrentSenseType.SelectedIndex = CSTTravelerVoyager Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseTravelerVoyager
        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            picCurrentSenseType.Image = My.Resources.CurrentSenseBigRock
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            picCurrentSenseType.Image = My.Resources.DCRSenseShunt
        Else
            picCurrentSenseType.Image = My.Resources.Denali
        End If

        'Set LSB 
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            LSB = 0.15
            MaxCode = 200
            MaxIsense = 30
            lblTauMargin.Visible = True     'Tau Margin
            nudTauMargin.Visible = True     'Tau Margin
            lblTauMarginUnit.Visible = True     'Tau Margin
            lblRecCb.Visible = True     'Cb
            cboRecCb.Visible = True     'Cb
            lblRecCbUnit.Visible = True     'Cb
            lblRecRb.Visible = True     'Rb
            txtRecRb.Visible = True     'Rb
            lblRecRbUnit.Visible = True     'Rb
            lblRecRc.Visible = True     'Rc
            txtRecRc.Visible = True     'Rc
            lblRecRcUnit.Visible = True     'Rc
            lblSSNCb.Visible = True     'Cb
            txtSSNCb.Visible = True     'Cb
            lblSSNCbUnit.Visible = True     'Cb
            lblSSNRb.Visible = True     'Rb
            nudSSNRb.Visible = True     'Rb
            lblSSNRbUnit.Visible = True     'Rb
            lblSSNRc.Visible = True     'Rc
            nudSSNRc.Visible = True     'Rc
            lblSSNRcUnit.Visible = True     'Rc
            chkUseRc.Visible = True     'Rc
            chkUseRc.Text = "Use Rc"
            lblTauLDCR.Visible = True   'tau(LDCR)
            txtTauLDCR.Visible = True   'tau(LDCR)
            lblTauLDCRUnit.Visible = True   'tau(LDCR)
            lblTauNetwork.Visible = True    'Tau(network)
            txtTauNetwork.Visible = True    'Tau(network)
            lblTauNetworkUnit.Visible = True    'Tau(network)
            lblTauMarginCalculated.Visible = True   'Tau margin
            txtTauMarginCalculated.Visible = True   'Tau margin
            lblTauMarginCalculatedUnit.Visible = True   'Tau margin
            lblDCR.Text = "DCR"
            lblDCR.Location = New Point(91, 68)
            lblDCRUnit.Text = "mΩ"
        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            LSB = 1.75
            MaxCode = 371
            MaxIsense = 59.36073
            lblTauMargin.Visible = True     'Tau Margin
            nudTauMargin.Visible = True     'Tau Margin
            lblTauMarginUnit.Visible = True     'Tau Margin
            lblRecCb.Visible = True     'Cb
            cboRecCb.Visible = True     'Cb
            lblRecCbUnit.Visible = True     'Cb
            lblRecRb.Visible = True     'Rb
            txtRecRb.Visible = True     'Rb
            lblRecRbUnit.Visible = True     'Rb
            lblRecRc.Visible = True     'Rc
            txtRecRc.Visible = True     'Rc
            lblRecRcUnit.Visible = True     'Rc
            lblSSNCb.Visible = True     'Cb
            txtSSNCb.Visible = True     'Cb
            lblSSNCbUnit.Visible = True     'Cb
            lblSSNRb.Visible = True     'Rb
            nudSSNRb.Visible = True     'Rb
            lblSSNRbUnit.Visible = True     'Rb
            lblSSNRc.Visible = True     'Rc
            nudSSNRc.Visible = True     'Rc
            lblSSNRcUnit.Visible = True     'Rc
            chkUseRc.Visible = True     'Rc
            chkUseRc.Text = "Use Rc"
            lblTauLDCR.Visible = True   'tau(LDCR)
            txtTauLDCR.Visible = True   'tau(LDCR)
            lblTauLDCRUnit.Visible = True   'tau(LDCR)
            lblTauNetwork.Visible = True    'Tau(network)
            txtTauNetwork.Visible = True    'Tau(network)
            lblTauNetworkUnit.Visible = True    'Tau(network)
            lblTauMarginCalculated.Visible = True   'Tau margin
            txtTauMarginCalculated.Visible = True   'Tau margin
            lblTauMarginCalculatedUnit.Visible = True   'Tau margin
            lblDCR.Text = "DCR"
            lblDCR.Location = New Point(91, 68)
            lblDCRUnit.Text = "mΩ"
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            LSB = 0.15
            MaxCode = 200
            MaxIsense = 30
            lblTauMargin.Visible = False     'Tau Margin
            nudTauMargin.Visible = False     'Tau Margin
            lblTauMarginUnit.Visible = False     'Tau Margin
            lblRecCb.Visible = False     'Cb
            cboRecCb.Visible = False     'Cb
            lblRecCbUnit.Visible = False     'Cb
            lblRecRb.Visible = True     'Rb
            txtRecRb.Visible = True     'Rb
            lblRecRbUnit.Visible = True     'Rb
            lblRecRc.Visible = True     'Rc
            txtRecRc.Visible = True     'Rc
            lblRecRcUnit.Visible = True     'Rc
            lblSSNCb.Visible = False     'Cb
            txtSSNCb.Visible = False     'Cb
            lblSSNCbUnit.Visible = False     'Cb
            lblSSNRb.Visible = True     'Rb
            nudSSNRb.Visible = True     'Rb
            lblSSNRbUnit.Visible = True     'Rb
            lblSSNRc.Visible = True     'Rc
            nudSSNRc.Visible = True     'Rc
            lblSSNRcUnit.Visible = True     'Rc
            chkUseRc.Visible = True     'Rc
            ' For the sense-resistor type the box switches Action_48_3 between the Rc/(Rc+Rb)
            ' divider and the resistor alone, hence the changed caption.
            chkUseRc.Text = "Use Rc/Rb"
            lblTauLDCR.Visible = False   'tau(LDCR)
            txtTauLDCR.Visible = False   'tau(LDCR)
            lblTauLDCRUnit.Visible = False   'tau(LDCR)
            lblTauNetwork.Visible = False    'Tau(network)
            txtTauNetwork.Visible = False    'Tau(network)
            lblTauNetworkUnit.Visible = False    'Tau(network)
            lblTauMarginCalculated.Visible = False   'Tau margin
            txtTauMarginCalculated.Visible = False   'Tau margin
            lblTauMarginCalculatedUnit.Visible = False   'Tau margin
            lblDCR.Text = "Resistor"
            lblDCR.Location = New Point(9, 68)
            lblDCRUnit.Text = "mΩ"
        ElseIf cboCurrentSenseType.SelectedIndex = CSTTravelerVoyager Then
            LSB = 1.75
            MaxCode = 371
            MaxIsense = 650
            lblTauMargin.Visible = False     'Tau Margin
            nudTauMargin.Visible = False     'Tau Margin
            lblTauMarginUnit.Visible = False     'Tau Margin
            lblRecCb.Visible = False     'Cb
            cboRecCb.Visible = False     'Cb
            lblRecCbUnit.Visible = False     'Cb
            lblRecRb.Visible = False     'Rb
            txtRecRb.Visible = False     'Rb
            lblRecRbUnit.Visible = False     'Rb
            lblRecRc.Visible = False     'Rc
            txtRecRc.Visible = False     'Rc
            lblRecRcUnit.Visible = False     'Rc
            lblSSNCb.Visible = False    'Cb
            txtSSNCb.Visible = False
            lblSSNCbUnit.Visible = False
            lblSSNRb.Visible = False    'Rb
            nudSSNRb.Visible = False
            lblSSNRbUnit.Visible = False     'Rb
            lblSSNRc.Visible = False     'Rc
            nudSSNRc.Visible = False     'Rc
            lblSSNRcUnit.Visible = False     'Rc
            chkUseRc.Visible = False     'Rc
            lblTauLDCR.Visible = False   'tau(LDCR)
            txtTauLDCR.Visible = False   'tau(LDCR)
            lblTauLDCRUnit.Visible = False   'tau(LDCR)
            lblTauNetwork.Visible = False    'Tau(network)
            txtTauNetwork.Visible = False    'Tau(network)
            lblTauNetworkUnit.Visible = False    'Tau(network)
            lblTauMarginCalculated.Visible = False   'Tau margin
            txtTauMarginCalculated.Visible = False   'Tau margin
            lblTauMarginCalculatedUnit.Visible = False   'Tau margin
            ' For this type and Denali, nudDCR holds a current-sense gain in mV/A, which
            ' Action_48_3 divides into LSB.
            lblDCR.Text = "Current Sense Gain"
            lblDCR.Location = New Point(9, 68)
            lblDCRUnit.Text = "mV/A"
        Else
            LSB = 1.75
            MaxCode = 371
            MaxIsense = 650
            lblTauMargin.Visible = False     'Tau Margin
            nudTauMargin.Visible = False     'Tau Margin
            lblTauMarginUnit.Visible = False     'Tau Margin
            lblRecCb.Visible = False     'Cb
            cboRecCb.Visible = False     'Cb
            lblRecCbUnit.Visible = False     'Cb
            lblRecRb.Visible = True     'Rb
            txtRecRb.Visible = True     'Rb
            lblRecRbUnit.Visible = True     'Rb
            lblRecRc.Visible = False     'Rc
            txtRecRc.Visible = False     'Rc
            lblRecRcUnit.Visible = False     'Rc
            lblSSNCb.Visible = False     'Cb
            txtSSNCb.Visible = False     'Cb
            lblSSNCbUnit.Visible = False     'Cb
            lblSSNRb.Visible = True     'Rb
            nudSSNRb.Visible = True     'Rb
            lblSSNRbUnit.Visible = True     'Rb
            lblSSNRc.Visible = False     'Rc
            nudSSNRc.Visible = False     'Rc
            lblSSNRcUnit.Visible = False     'Rc
            chkUseRc.Visible = False     'Rc
            lblTauLDCR.Visible = False   'tau(LDCR)
            txtTauLDCR.Visible = False   'tau(LDCR)
            lblTauLDCRUnit.Visible = False   'tau(LDCR)
            lblTauNetwork.Visible = False    'Tau(network)
            txtTauNetwork.Visible = False    'Tau(network)
            lblTauNetworkUnit.Visible = False    'Tau(network)
            lblTauMarginCalculated.Visible = False   'Tau margin
            txtTauMarginCalculated.Visible = False   'Tau margin
            lblTauMarginCalculatedUnit.Visible = False   'Tau margin
            lblDCR.Text = "Current Sense Gain"
            lblDCR.Location = New Point(9, 68)
            lblDCRUnit.Text = "mV/A"
        End If

        ' Order matters: Action_48_2 refreshes the recommendations and TauLDCR that Action_48_3
        ' then reads.
        Action_48_2()           'Calculate Desired Imax, Rec Ds and enter to text value
        Action_48_3()           'Redo calculation
    End Sub

    ''' <summary>
    ''' Computes the per-phase target current, then recommended resistors for the selected type, and
    ''' pushes them into nudSSNRb and nudSSNRc; for Traveler/Voyager no branch matches, so only the
    ''' target current changes and the Rb/Rc text boxes keep their previous contents, which the last
    ''' two lines reapply.
    ''' </summary>
    Private Sub Action_48_2()  'Calculate Desired Imax, Rec Ds and enter to text value
        Dim Vo As Single = CType(nudVout.Value, Single)     'Convert to Single for calculation
        Dim Vi As Single = CType(nudVin.Value, Single)      'Convert to Single for calculation
        ' Frequency and inductance are rounded to whole numbers here; the formula below scales
        ' them by 1000 and 10^-9.
        Dim Fs As Integer = CType(nudFsw.Value, Integer)
        Dim Ind As Integer = CType(nudL.Value, Integer)
        Dim DCR As Single = CType(nudDCR.Value, Single)
        Dim Cb As Single = 0
        ' Cb is parsed from the selected item's text as a Single; with nothing selected 0.22 is
        ' used, the same fallback as in Action_48_3.
        If cboRecCb.SelectedIndex >= 0 Then
            Cb = CType(cboRecCb.SelectedItem.ToString(), Single)
        Else
            Cb = 0.22
        End If

        'Calculate new Imax
        Dim DesiredImax As Single = (CType((1 - Vo / Vi) / (Fs * 1000) * Vo / (Ind * 10 ^ -9), Single) / 2 + 1.05 * CType(nudDesiredImax.Value, Double) / CType(nudNumberOfPhases.Value, Double))
        txtDesiredImax.Text = Format(DesiredImax, "0.00") 'Display for use

        If cboCurrentSenseType.SelectedIndex = CSTDCR Then

            ' RecAlpha is the ratio that scales 1.47*DesiredImax*DCR down to MaxIsense:
            ' 30/(1.47*32.36*1.0) = 0.631 with DCR 1.0, while DCR 0.5 gives 1.26.
            Dim RecAlpha As Single = MaxIsense / (1.47 * DesiredImax * DCR)
            TauLDCR = Ind / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00") 'Display for use
            ' At 1 or above no attenuation is needed, so Rc is marked N/A and Rb alone sets the
            ' network time constant to TauLDCR plus the margin: with Ind 150, Cb 0.22, DCR 0.5 and
            ' margin 10, 150/0.11*1.10 = 1500.
            If RecAlpha >= 1 Then
                txtRecRc.Text = "N/A"
                Dim RecRb As Single = Ind / (Cb * DCR) * (1 + (nudTauMargin.Value / 100))
                txtRecRb.Text = Format(RecRb, "0")
            Else
                ' Rc and Rb are chosen so Rc/(Rc+Rb) equals RecAlpha and Rb in parallel with Rc
                ' equals Ind/(Cb*DCR)*(1+margin). Example with Ind 150, Cb 0.22, DCR 1.0, margin
                ' 10, RecAlpha 0.631: Rc = 750/0.369 = 2031, Rb = 0.369/0.631*2031 = 1189,
                ' parallel value 750.
                Dim RecRc As Single = Ind / (Cb * DCR) * (1 + (nudTauMargin.Value / 100)) / (1 - RecAlpha)
                txtRecRc.Text = Format(RecRc, "0")
                Dim RecRb As Single = (1 - RecAlpha) / RecAlpha * RecRc
                txtRecRb.Text = Format(RecRb, "0")
            End If

        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then

            ' Same formulas as the DCR branch; only the MaxIsense loaded for BigRock differs,
            ' which changes RecAlpha.
            Dim RecAlpha As Single = MaxIsense / (1.47 * DesiredImax * DCR)
            TauLDCR = Ind / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00") 'Display for use
            If RecAlpha >= 1 Then
                txtRecRc.Text = "N/A"
                Dim RecRb As Single = Ind / (Cb * DCR) * (1 + (nudTauMargin.Value / 100))
                txtRecRb.Text = Format(RecRb, "0")
            Else
                Dim RecRc As Single = Ind / (Cb * DCR) * (1 + (nudTauMargin.Value / 100)) / (1 - RecAlpha)
                txtRecRc.Text = Format(RecRc, "0")
                Dim RecRb As Single = (1 - RecAlpha) / RecAlpha * RecRc
                txtRecRb.Text = Format(RecRb, "0")
            End If

        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            ' Uses 1.1 in place of 1.47 and no time constant; Rc and Rb are RecAlpha and
            ' 1-RecAlpha of 100, so they always sum to 100 and Rc/(Rc+Rb) equals RecAlpha. At 1 or
            ' above Rb becomes 0 and Rc is not updated.
            Dim RecAlpha As Single = MaxIsense / (1.1 * DesiredImax * DCR)
            If RecAlpha >= 1 Then
                txtRecRc.Text = "N/A"
                txtRecRb.Text = "0"
            Else
                Dim RecRc As Single = RecAlpha * 100
                txtRecRc.Text = Format(RecRc, "0")
                Dim RecRb As Single = (1 - RecAlpha) * 100
                txtRecRb.Text = Format(RecRb, "0")
            End If

        ElseIf cboCurrentSenseType.SelectedIndex = CSTDenali Then
            ' Denali sizes only Rb: MaxIsense*1000/(1.05*DesiredImax*gain), e.g.
            ' 650000/(1.05*32.36*5) = 3826 for a gain of 5.
            Dim RecRb As Single = (MaxIsense * 1000) / (1.05 * DesiredImax * DCR)
            txtRecRb.Text = Format(RecRb, "0") 'Display for use
        End If

        'Update NUD only when there is a non-issue
        If txtRecRc.Text <> "NaN" Then nudSSNRb.SetValue(CSng(txtRecRb.Text))
        ' Rc is written only when a number was produced, so the "N/A" cases leave nudSSNRc at
        ' whatever the user set.
        If (txtRecRc.Text <> "N/A") And (txtRecRc.Text <> "NaN") Then nudSSNRc.SetValue(CSng(txtRecRc.Text))

    End Sub

    ''' <summary>
    ''' Works forward from the resistors actually entered in nudSSNRb and nudSSNRc, so gain, tau
    ''' margin and digitized current reflect those values, not the recommendations.
    ''' </summary>
    Private Sub Action_48_3() 'Calculate Sense Resistors and Imax Digitized
        Dim Rb As Integer = CType(nudSSNRb.Value, Integer)
        Dim Rc As Integer = CType(nudSSNRc.Value, Integer)
        Dim Cb As Single = 0
        If cboRecCb.SelectedIndex >= 0 Then
            Cb = CType(cboRecCb.SelectedItem.ToString(), Single)
        Else
            Cb = 0.22
        End If
        Dim DCR As Single = CType(nudDCR.Value, Single)

        Dim Gm As Single = 0 'Current Sense Gain
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            If chkUseRc.Checked = True Then
                ' Rb in parallel with Rc, times Cb; CLng widens the product so two large Integer
                ' resistances do not overflow Integer before the division. Example:
                ' 2031*1189/3220*0.22 = 165.
                TauNetwork = CLng(Rb) * Rc / (Rb + Rc) * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00") 'Display for use
                ' LSB over the attenuated sense value per amp: with Rc/(Rc+Rb) = 0.631 and DCR
                ' 1.0, 0.15/0.631 = 0.238.
                Gm = LSB / (DCR * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            Else
                TauNetwork = Rb * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00") 'Display for use
                Gm = LSB / (DCR)
                txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            End If
            ' Percent by which the network time constant exceeds TauLDCR: (165/150 - 1)*100 = 10,
            ' matching a 10% margin entered in Action_48_2.
            Dim TauMargin As Single = (TauNetwork / TauLDCR - 1) * 100
            txtTauMarginCalculated.Text = Format(TauMargin, "0.00") 'Display for use
            ' 0.238*200/1.47 = 32.4, giving back the target current from Action_48_2 because
            ' LSB*MaxCode equals MaxIsense for this type; rounding Rb and Rc to whole numbers
            ' moves it slightly.
            Dim ImaxDigitized As Single = Gm * MaxCode / 1.47
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00") 'Display for use
        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then
            If chkUseRc.Checked = True Then
                TauNetwork = CLng(Rb) * Rc / (Rb + Rc) * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00") 'Display for use
                ' Same as the DCR branch with an extra 17.24 in the denominator; the digitized
                ' current below scales by 1.32/1.47 instead of 1/1.47.
                Gm = LSB / (DCR * 17.24 * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            Else
                TauNetwork = Rb * Cb
                txtTauNetwork.Text = Format(TauNetwork, "0.00") 'Display for use
                Gm = LSB / (DCR * 17.24)
                txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            End If
            Dim TauMargin As Single = (TauNetwork / TauLDCR - 1) * 100
            txtTauMarginCalculated.Text = Format(TauMargin, "0.00") 'Display for use
            Dim ImaxDigitized As Single = Gm * MaxCode * 1.32 / 1.47
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00") 'Display for use
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            If chkUseRc.Checked = True Then
                ' The divider applies only while chkUseRc is checked; this type has no tau values,
                ' and its digitized current divides by 1.1 to match the 1.1 used in Action_48_2.
                Gm = LSB / (DCR * (Rc / (Rc + Rb)))
                txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            Else
                Gm = LSB / DCR
                txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            End If
            Dim ImaxDigitized As Single = Gm * MaxCode / 1.1
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00") 'Display for use
        ElseIf cboCurrentSenseType.SelectedIndex = CSTTravelerVoyager Then
            ' nudDCR holds the gain for this type: a gain of 5 gives 1.75/5 = 0.35, and
            ' 0.35*371/1.05 = 123.67.
            Gm = LSB / DCR
            txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            Dim ImaxDigitized As Single = Gm * MaxCode / 1.05
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00") 'Display for use
        Else
            ' Gain from nudDCR and Rb, scaled by 1000 as in Action_48_2; the recommended Rb then
            ' gives DesiredImax*649.25/650, since LSB*MaxCode is 1.75*371 = 649.25 while MaxIsense
            ' is 650.
            Gm = LSB * 1000 / (DCR * Rb)
            txtISenseGain.Text = Format(Gm, "0.00") 'Display for use
            Dim ImaxDigitized As Single = Gm * MaxCode / 1.05
            txtImaxDigitized.Text = Format(ImaxDigitized, "0.00") 'Display for use
        End If


    End Sub

    ''' <summary>
    ''' Operating-point inputs only refresh the recommendations; Action_48_3 follows only through
    ''' nudSSN_ValueChanged when the SetValue calls change nudSSNRb or nudSSNRc.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudTauMargin.ValueChanged, nudVin.ValueChanged, nudVout.ValueChanged, nudNumberOfPhases.ValueChanged, nudFsw.ValueChanged, nudL.ValueChanged, nudDesiredImax.ValueChanged
        If FormLoaded = True Then
            Action_48_2()
        End If
    End Sub

    ''' <summary>
    ''' DCR enters the gain formulas directly, so both steps run even when the recommended resistors
    ''' stay the same.
    ''' </summary>
    Private Sub nudDCR_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudDCR.ValueChanged
        If FormLoaded = True Then
            Action_48_2()
            Action_48_3()
        End If
    End Sub

    ''' <summary>
    ''' Edited resistor values affect only the forward results, never the recommendations.
    ''' </summary>
    Private Sub nudSSN_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudSSNRb.ValueChanged, nudSSNRc.ValueChanged
        If FormLoaded = True Then
            Action_48_3()
        End If
    End Sub

    'Need to format values to decimal places
    Private Sub nud_Leave(sender As System.Object, e As System.EventArgs) Handles nudTauMargin.Leave, nudVin.Leave, nudVout.Leave, nudNumberOfPhases.Leave, nudFsw.Leave, nudDCR.Leave, nudL.Leave, nudDesiredImax.Leave, nudSSNRc.Leave, nudSSNRb.Leave
        Dim ctl As NumericUpDown
        ctl = DirectCast(sender, NumericUpDown)
        ' Controls(1) is the control's text-entry child; only an emptied box is refilled, with the
        ' current Value in a pattern built from DecimalPlaces, e.g. 2 places pads "0." to "0.00".
        If ctl.Controls(1).Text = "" Then
            ctl.Controls(1).Text = Format(ctl.Value, "0.".PadRight(ctl.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' Runs without the FormLoaded check; Action_48_3 reads Checked itself, so calling it before
    ''' the Enabled change gives the same result, and nudSSNRc is editable only while the divider is
    ''' used.
    ''' </summary>
    Private Sub chkUseRc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUseRc.CheckedChanged
        Action_48_3()
        If chkUseRc.Checked = True Then
            nudSSNRc.Enabled = True
        Else
            nudSSNRc.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Cb changes the recommended Rb and Rc, and the chosen value is mirrored into txtSSNCb;
    ''' Action_48_3 sees the new Cb only when the resulting resistor updates raise
    ''' nudSSN_ValueChanged.
    ''' </summary>
    Private Sub cboRecCb_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboRecCb.SelectedIndexChanged
        If FormLoaded = True Then
            Action_48_2()
            txtSSNCb.Text = cboRecCb.SelectedItem.ToString()
        End If

    End Sub

    'Preset Loop A Current Sense Setup
    Private Sub btnCoppyLoopA_Click(sender As System.Object, e As System.EventArgs) Handles btnCoppyLoopA.Click
        ' Branches on item text, so these strings must match the combo items exactly; other text
        ' falls to Case Else and copies nothing. Type and power stage are written as the pairs the
        ' load handler maps back, and the gain is parsed from txtISenseGain, so it keeps that
        ' box's two-decimal rounding.
        Select Case cboCurrentSenseType.SelectedItem.ToString()
            Case "DCR"
                frmMain.frmSierraBCurrentSense.cboLoopACurrentSenseType.SelectedIndex = CSTDCR
                frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                ' Cb is copied only when an item is selected; otherwise Loop A keeps its own Cb.
                If cboRecCb.SelectedIndex >= 0 Then frmMain.frmSierraBCurrentSense.cboLoopACb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraBCurrentSense.nudLoopARb.SetValue(CSng(nudSSNRb.Value))
                frmMain.frmSierraBCurrentSense.nudLoopARc.SetValue(CSng(nudSSNRc.Value))
                frmMain.frmSierraBCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraBCurrentSense.nudLoopAIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case "Traveler/Voyager"
                frmMain.frmSierraBCurrentSense.cboLoopACurrentSenseType.SelectedIndex = CSTTravelerVoyager
                frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                frmMain.frmSierraBCurrentSense.nudLoopAIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case "Sapphire/Denali"
                frmMain.frmSierraBCurrentSense.cboLoopACurrentSenseType.SelectedIndex = CSTTravelerVoyager
                frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 2
                frmMain.frmSierraBCurrentSense.nudLoopAIsenGain.SetValue(CSng(txtISenseGain.Text))
                frmMain.frmSierraBCurrentSense.nudLoopARb.SetValue(CSng(nudSSNRb.Value))
            Case "BigRock"
                frmMain.frmSierraBCurrentSense.cboLoopACurrentSenseType.SelectedIndex = CSTTravelerVoyager
                frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                If cboRecCb.SelectedIndex >= 0 Then frmMain.frmSierraBCurrentSense.cboLoopACb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraBCurrentSense.nudLoopARb.SetValue(CSng(nudSSNRb.Value))
                frmMain.frmSierraBCurrentSense.nudLoopARc.SetValue(CSng(nudSSNRc.Value))
                frmMain.frmSierraBCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraBCurrentSense.nudLoopAIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case "Sense Resistor"
                frmMain.frmSierraBCurrentSense.cboLoopACurrentSenseType.SelectedIndex = CSTDCR
                frmMain.frmSierraBCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                frmMain.frmSierraBCurrentSense.nudLoopARb.SetValue(CSng(nudSSNRb.Value))
                frmMain.frmSierraBCurrentSense.nudLoopARc.SetValue(CSng(nudSSNRc.Value))
                frmMain.frmSierraBCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraBCurrentSense.nudLoopAIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case Else
                Exit Select
        End Select

    End Sub

    'Preset Loop B Current Sense Setup
    Private Sub btnCopyLoopB_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyLoopB.Click
        ' Same mapping as btnCoppyLoopA_Click, written to the Loop B controls.
        Select Case cboCurrentSenseType.SelectedItem.ToString()
            Case "DCR"
                frmMain.frmSierraBCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = CSTDCR
                frmMain.frmSierraBCurrentSense.cboLoopBPowerStage.SelectedIndex = 0
                If cboRecCb.SelectedIndex >= 0 Then frmMain.frmSierraBCurrentSense.cboLoopBCb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraBCurrentSense.nudLoopBRb.SetValue(CSng(nudSSNRb.Value))
                frmMain.frmSierraBCurrentSense.nudLoopBRc.SetValue(CSng(nudSSNRc.Value))
                frmMain.frmSierraBCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraBCurrentSense.nudLoopBIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case "Traveler/Voyager"
                frmMain.frmSierraBCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = CSTTravelerVoyager
                frmMain.frmSierraBCurrentSense.cboLoopBPowerStage.SelectedIndex = 0
                frmMain.frmSierraBCurrentSense.nudLoopBIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case "Sapphire/Denali"
                frmMain.frmSierraBCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = CSTTravelerVoyager
                frmMain.frmSierraBCurrentSense.cboLoopBPowerStage.SelectedIndex = 2
                frmMain.frmSierraBCurrentSense.nudLoopBIsenGain.Value = CSng(txtISenseGain.Text)
                frmMain.frmSierraBCurrentSense.nudLoopBRb.SetValue(CSng(nudSSNRb.Value))
            Case "BigRock"
                frmMain.frmSierraBCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = CSTTravelerVoyager
                frmMain.frmSierraBCurrentSense.cboLoopBPowerStage.SelectedIndex = 1
                If cboRecCb.SelectedIndex >= 0 Then frmMain.frmSierraBCurrentSense.cboLoopBCb.SelectedItem = cboRecCb.SelectedItem
                frmMain.frmSierraBCurrentSense.nudLoopBRb.SetValue(CSng(nudSSNRb.Value))
                frmMain.frmSierraBCurrentSense.nudLoopBRc.SetValue(CSng(nudSSNRc.Value))
                frmMain.frmSierraBCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraBCurrentSense.nudLoopBIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case "Sense Resistor"
                frmMain.frmSierraBCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = CSTDCR
                frmMain.frmSierraBCurrentSense.cboLoopBPowerStage.SelectedIndex = 1
                frmMain.frmSierraBCurrentSense.nudLoopBRb.SetValue(CSng(nudSSNRb.Value))
                frmMain.frmSierraBCurrentSense.nudLoopBRc.SetValue(CSng(nudSSNRc.Value))
                frmMain.frmSierraBCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                frmMain.frmSierraBCurrentSense.nudLoopBIsenGain.SetValue(CSng(txtISenseGain.Text))
            Case Else
                Exit Select
        End Select

    End Sub

    ''' <summary>
    ''' Opens the help entry for this tool.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.CurrentSenseDesignTool)
    End Sub

End Class
