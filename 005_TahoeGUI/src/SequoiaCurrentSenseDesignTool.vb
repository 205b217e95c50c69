''' <summary>
''' Computes recommended current-sense network values and the resulting sense gain for five sense
''' types, and copies the results onto loop A or loop B of the main current-sense form. Loading
''' mirrors loop A's type and power-stage choices into the type dropdown. Changing the type resets
''' the class-level LSB, MaxCode and MaxIsense and shows the matching inputs, then runs Action_48_2
''' followed by Action_48_3. Action_48_2 derives recommended Rb/Rc from the electrical inputs and
''' pushes them into the SSN controls. Action_48_3 reads those controls and the TauLDCR that
''' Action_48_2 left behind, so it must run second. FormLoaded keeps most value-changed handlers
''' from recalculating until loading has finished.
''' </summary>
Public Class SequoiaCurrentSenseDesignTool
    ''' <summary>
    ''' Index values compared against cboCurrentSenseType.SelectedIndex, so the dropdown's item
    ''' order must stay DCR, Traveler/Voyager, BigRock, Sense Resistor, then Sapphire/Denali.
    ''' </summary>
    Dim CSTDCR As Integer = 0 'Current sense types local function
    Dim CSTTravelerVoyager As Integer = 1
    Dim CSTBigRock As Integer = 2
    Dim CSTSenseResistor As Integer = 3
    Dim CSTDenali As Integer = 4
    ''' <summary>
    ''' The starting values equal the DCR branch's settings; every type change overwrites these
    ''' three before Action_48_2 and Action_48_3 read them, so LSB times MaxCode equals MaxIsense
    ''' only for DCR and Sense Resistor (0.15 × 200 = 30).
    ''' </summary>
    Dim LSB As Single = 15 / 100 'Current sense LSB/variables for autocalculations
    Dim MaxCode As Integer = 200
    Dim MaxIsense As Single = 30
    ''' <summary>
    ''' Written by Action_48_2 only in the DCR and BigRock branches, then divided into TauNetwork by
    ''' Action_48_3 to give the tau margin; for the other types it keeps its last value.
    ''' </summary>
    Dim TauLDCR As Single = 0
    Dim TauNetwork As Single = 0
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Stays False until Load has chosen the sense type, so value-changed events raised while the
    ''' form is being built don't run the calculations.
    ''' </summary>
    Dim FormLoaded As Boolean = False

    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub SequoiaInputSenseDesignTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maps loop A's (sense type, power stage) pair to this tool's type: (0,0) gives DCR, 0
        ' with any other stage gives Sense Resistor, nonzero with 0 gives Traveler/Voyager,
        ' nonzero with 1 gives BigRock, and nonzero with any other stage gives Denali. This is the
        ' reverse of the mapping written by btnCoppyLoopA_Click.
        If frmMain.frmSequoiaCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0 Then
            If frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                ' If the index actually changes, this raises
                ' cboCurrentSenseType_SelectedIndexChanged, which does not check FormLoaded, so
                ' the first full calculation happens here.
                cboCurrentSenseType.SelectedIndex = 0
            Else
                cboCurrentSenseType.SelectedIndex = 3
            End If
        Else
            If frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 0 Then
                cboCurrentSenseType.SelectedIndex = 1
            ElseIf frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 1 Then
                cboCurrentSenseType.SelectedIndex = 2
            Else
                cboCurrentSenseType.SelectedIndex = 4
            End If
        End If
        FormLoaded = True
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extra extended window-style bit onto the base class's parameters, so the
            ' style bits already set are kept.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property


    Private Sub cboCurrentSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrentSenseType.SelectedIndexChanged
        'Selects the circuit diagram based on dropdown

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
        ' Each branch sets the scaling constants and the visibility of the whole control set,
        ' because the next type may have hidden any of them. DCR and BigRock show every network
        ' and tau control and differ only in their constants.
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            LSB = 15 / 100
            MaxCode = 200
            MaxIsense = 30
            'Enables these controls since they are disabled below
            lblTauMargin.Visible = True
            nudTauMargin.Visible = True
            lblTauMarginUnit.Visible = True
            lblRecCb.Visible = True
            cboRecCb.Visible = True
            PanelcboRecCb.Visible = True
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
            ' The label text is short here, so it sits at x 91; the other branches use longer text
            ' and move it to x 9.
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
            PanelcboRecCb.Visible = True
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
            LSB = 15 / 100
            MaxCode = 200
            MaxIsense = 30
            'disables these controls as they are not used in shunts
            lblTauMargin.Visible = False
            nudTauMargin.Visible = False
            lblTauMarginUnit.Visible = False
            lblRecCb.Visible = False
            cboRecCb.Visible = False
            PanelcboRecCb.Visible = False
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
        ElseIf cboCurrentSenseType.SelectedIndex = CSTTravelerVoyager Then
            LSB = 1.75
            MaxCode = 371
            MaxIsense = 650

            lblTauMargin.Visible = False
            nudTauMargin.Visible = False
            lblTauMarginUnit.Visible = False
            lblRecCb.Visible = False
            cboRecCb.Visible = False
            PanelcboRecCb.Visible = False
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
        Else
            LSB = 1.75
            MaxCode = 371
            MaxIsense = 650
            lblTauMargin.Visible = False
            nudTauMargin.Visible = False
            lblTauMarginUnit.Visible = False
            lblRecCb.Visible = False
            cboRecCb.Visible = False
            PanelcboRecCb.Visible = False
            lblRecCbUnit.Visible = False
            lblRecRb.Visible = True
            txtRecRb.Visible = True
            lblRecRbUnit.Visible = True
            lblRecRc.Visible = False
            txtRecRc.Visible = False
            lblRecRcUnit.Visible = False
            lblSSNCb.Visible = False
            txtSSNCb.Visible = False
            lblSSNCbUnit.Visible = False
            lblSSNRb.Visible = True
            nudSSNRb.Visible = True
            lblSSNRbUnit.Visible = True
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

        ' Action_48_2 must run first: it refreshes TauLDCR and the SSN values that Action_48_3
        ' reads.
        Action_48_2()
        Action_48_3()

    End Sub

    Private Sub Action_48_2()
        'Circuit Diagram Code
        Dim Vout As Single = nudVout.Value
        Dim Vin As Single = nudVin.Value
        ' Fsw and L are stored as Integer, so fractional values from the up-down controls are
        ' rounded before use.
        Dim Fsw As Integer = nudFsw.Value
        Dim L As Integer = nudL.Value
        Dim DCR As Single = nudDCR.Value
        Dim Sensecb As Single = 0
        ' The capacitor value is parsed from the dropdown item's text. With no selection, 0.22 is
        ' used, the same default as in Action_48_3.
        If cboRecCb.SelectedIndex >= 0 Then
            Sensecb = cboRecCb.SelectedItem.ToString
        Else : Sensecb = 0.22
        End If
        ' The per-phase peak current is half the inductor ripple plus 1.05 × the desired Imax
        ' shared across the phases, with Fsw scaled by 1000 and L by 1e-9. Example: Vout 1, Vin
        ' 12, Fsw 500, L 150, desired 100, 4 phases gives ripple/2 = 0.9167/500000/150e-9/2 ≈
        ' 6.11, plus 105/4 = 26.25, for 32.36.
        Dim iMax As Single = CSng((1 - (Vout / Vin)) / (Fsw * 1000) * Vout / (L * (10 ^ -9))) / 2 + (1.05 * nudDesiredImax.Value) / nudNumberOfPhases.Value
        'Black box code to calculate Imax
        txtDesiredImax.Text = Format(iMax, "0.00")
        If cboCurrentSenseType.SelectedIndex = CSTDCR Then
            'DCR
            Dim safetyfactor As Single = MaxIsense / (1.47 * iMax * DCR)
            TauLDCR = L / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00")
            If safetyfactor >= 1 Then
                txtRecRc.Text = "N/A"
                ' Without Rc, Rb alone sets the network time constant to L/DCR stretched by the
                ' margin. Example: 150 / (0.22 × 0.5) × 1.1 = 1500.
                Dim Recrb As Single = L / (Sensecb * DCR) * (1 + nudTauMargin.Value / 100)
                txtRecRb.Text = Format(Recrb, "0")

            Else

                ' With attenuation, Rc and Rb form a divider of ratio Rc/(Rb+Rc) equal to
                ' safetyfactor, and Rb in parallel with Rc still equals the no-Rc value. Example:
                ' DCR 1 gives safetyfactor ≈ 0.631 and a target of 750, so Rc ≈ 750 / 0.369 ≈
                ' 2031, Rb ≈ 1189, and 1189 ∥ 2031 ≈ 750.
                Dim recRc As Single = L / (Sensecb * DCR) * (1 + nudTauMargin.Value / 100) / (1 - safetyfactor)
                txtRecRc.Text = Format(recRc, "0")
                Dim Recrb As Single = ((1 - safetyfactor) / safetyfactor) * recRc
                txtRecRb.Text = Format(Recrb, "0")
            End If
        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then

            Dim safetyfactor As Single = MaxIsense / (1.47 * iMax * DCR)
            TauLDCR = L / DCR
            txtTauLDCR.Text = Format(TauLDCR, "0.00")
            If safetyfactor >= 1 Then

                txtRecRc.Text = "N/A"
                Dim Recrb As Single = L / (Sensecb * DCR) * (1 + nudTauMargin.Value / 100)
                txtRecRb.Text = Format(Recrb, "0")

            Else

                Dim recRc As Single = L / (Sensecb * DCR) * (1 + nudTauMargin.Value / 100) / (1 - safetyfactor)
                txtRecRc.Text = Format(recRc, "0")
                Dim Recrb As Single = ((1 - safetyfactor) / safetyfactor) * recRc
                txtRecRb.Text = Format(Recrb, "0")
            End If


        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            'Resistor 
            Dim safetyfactor As Single = MaxIsense / (1.1 * iMax * DCR)


            If safetyfactor >= 1 Then

                txtRecRc.Text = "N/A"
                txtRecRb.Text = "0"

            Else

                ' Rc and Rb are expressed as parts of 100, so Rc/(Rb+Rc) equals safetyfactor.
                ' Example: safetyfactor 0.8 gives Rc 80 and Rb 20.
                Dim recRc As Single = safetyfactor * 100
                txtRecRc.Text = Format(recRc, "0")
                Dim Recrb As Single = (1 - safetyfactor) * 100
                txtRecRb.Text = Format(Recrb, "0")


            End If
        ElseIf cboCurrentSenseType.SelectedIndex = CSTDenali Then
            'Denali
            Dim Recrb As Single = MaxIsense * 1000 / (1.05 * iMax * DCR)

            txtRecRb.Text = Format(Recrb, "0")
        End If
        'sets the values of ssn based on circuit diagrams.
        If txtRecRc.Text <> "NaN" Then
            SetValue(nudSSNRb, txtRecRb.Text)
        End If
        If txtRecRc.Text <> "N/A" And txtRecRc.Text <> "NaN" Then
            SetValue(nudSSNRc, txtRecRc.Text)
        End If
    End Sub
    Private Sub Action_48_3()
        ' The resistor values are held as Integer, which is why the product on the Rc path is
        ' widened with CLng before multiplying.
        Dim SSNRb As Integer = nudSSNRb.Value
        Dim SSNRc As Integer = nudSSNRc.Value
        Dim SSNCb As Single = 0
        Dim DCR As Single = nudDCR.Value
        Dim IsenseGain As Single = 0
        If cboRecCb.SelectedIndex >= 0 Then
            ' Reads the capacitor from cboRecCb, not from txtSSNCb, which only mirrors the
            ' selection.
            SSNCb = cboRecCb.SelectedItem.ToString
        Else
            SSNCb = 0.22
        End If


        ' Math is per section 4.8

        If cboCurrentSenseType.SelectedIndex = CSTDCR Then

            'DCR
            If chkUseRc.Checked = True Then
                ' With Rc, the network time constant uses Rb in parallel with Rc. CLng makes the
                ' Rb × Rc product Long so large resistor values can't overflow Integer. Example:
                ' 1189 ∥ 2031 ≈ 750, times 0.22, gives 165.
                TauNetwork = (CLng(SSNRb) * SSNRc / (SSNRb + SSNRc)) * SSNCb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")

                ' The gain is the LSB divided by the attenuated sense resistance. VB's "/" divides
                ' in floating point, so the Integer ratio Rc/(Rc+Rb) isn't truncated. Example:
                ' 0.15 / (1 × 0.631) ≈ 0.238.
                IsenseGain = LSB / (DCR * (SSNRc / (SSNRc + SSNRb)))
                txtISenseGain.Text = Format(IsenseGain, "0.00")

            Else
                TauNetwork = (SSNRb) * SSNCb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                IsenseGain = LSB / (DCR)
                txtISenseGain.Text = Format(IsenseGain, "0.00")
            End If
            ' The margin is how far the network time constant exceeds L/DCR, in percent. Example:
            ' (165 / 150 − 1) × 100 = 10, matching the 10% margin used to size Rb and Rc.
            Dim tauMargin As Single = ((TauNetwork / TauLDCR) - 1) * 100
            txtTauMarginCalculated.Text = Format(tauMargin, "0.00")
            ' Converts the full-scale code back to a per-phase current with the same 1.47 used in
            ' Action_48_2, so an unmodified recommendation reproduces the peak. Example: 0.238 ×
            ' 200 / 1.47 ≈ 32.36.
            Dim IMaxDigitized As Single = IsenseGain * MaxCode / 1.47
            txtImaxDigitized.Text = Format(IMaxDigitized, "0.00")

        ElseIf cboCurrentSenseType.SelectedIndex = CSTBigRock Then

            If chkUseRc.Checked = True Then
                TauNetwork = (CLng(SSNRb) * SSNRc / (SSNRb + SSNRc)) * SSNCb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                'Extension Factor
                IsenseGain = LSB / (DCR * 17.24 * (SSNRc / (SSNRc + SSNRb)))
                txtISenseGain.Text = Format(IsenseGain, "0.00")

            Else
                TauNetwork = (SSNRb) * SSNCb
                txtTauNetwork.Text = Format(TauNetwork, "0.00")
                'Extension Factor
                IsenseGain = LSB / (DCR * 17.24)
                txtISenseGain.Text = Format(IsenseGain, "0.00")
            End If
            ' Uses the TauLDCR stored by Action_48_2's BigRock branch.
            Dim tauMargin As Single = ((TauNetwork / TauLDCR) - 1) * 100
            txtTauMarginCalculated.Text = Format(tauMargin, "0.00")
            ' Applies 1.32 on top of the 1.47 divisor, so the digitized Imax for BigRock is not
            ' the plain inverse of Action_48_2's sizing.
            Dim IMaxDigitized As Single = IsenseGain * MaxCode * 1.32 / 1.47
            txtImaxDigitized.Text = Format(IMaxDigitized, "0.00")
        ElseIf cboCurrentSenseType.SelectedIndex = CSTSenseResistor Then
            'Resistor Shunt
            If chkUseRc.Checked = True Then

                IsenseGain = LSB / (DCR * (SSNRc / (SSNRc + SSNRb)))
                txtISenseGain.Text = Format(IsenseGain, "0.00")
            Else

                IsenseGain = LSB / (DCR)
                txtISenseGain.Text = Format(IsenseGain, "0.00")
            End If
            ' Divides by 1.1, the same headroom factor the resistor branch of Action_48_2 used for
            ' sizing.
            Dim IMaxDigitized As Single = IsenseGain * MaxCode / 1.1
            txtImaxDigitized.Text = Format(IMaxDigitized, "0.00")
        ElseIf cboCurrentSenseType.SelectedIndex = CSTTravelerVoyager Then
            ''TravelerVoyager
            IsenseGain = LSB / (DCR)
            txtISenseGain.Text = Format(IsenseGain, "0.00")
            Dim IMaxDigitized As Single = IsenseGain * MaxCode / 1.05
            txtImaxDigitized.Text = Format(IMaxDigitized, "0.00")
        Else
            'Denali
            IsenseGain = (LSB * 1000) / (DCR * SSNRb)
            txtISenseGain.Text = Format(IsenseGain, "0.00")
            Dim IMaxDigitized As Single = IsenseGain * MaxCode / 1.05
            txtImaxDigitized.Text = Format(IMaxDigitized, "0.00")
        End If

    End Sub


    ''' <summary>
    ''' These inputs feed only the recommendation, so only Action_48_2 runs here. The gain fields
    ''' change only through the SSN controls' own handler or a type, DCR or Use Rc change.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVout.ValueChanged, nudVin.ValueChanged, nudFsw.ValueChanged, nudL.ValueChanged, nudDesiredImax.ValueChanged, nudNumberOfPhases.ValueChanged, nudTauMargin.ValueChanged
        If FormLoaded = True Then
            Action_48_2()

        End If
    End Sub
    ''' <summary>
    ''' DCR feeds both calculations, so both run, in the order that keeps TauLDCR current for the
    ''' margin.
    ''' </summary>
    Private Sub nudDCR_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudDCR.ValueChanged
        If FormLoaded = True Then
            Action_48_2()
            Action_48_3()
        End If
    End Sub
    Private Sub nudSSN_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSSNRb.ValueChanged, nudSSNRc.ValueChanged
        If FormLoaded = True Then
            Action_48_3()
        End If
    End Sub
    Private Sub nud_Leave(sender As Object, e As System.EventArgs) Handles nudTauMargin.Leave, nudSSNRc.Leave, nudSSNRb.Leave, nudNumberOfPhases.Leave, nudL.Leave, nudFsw.Leave, nudDesiredImax.Leave, nudVout.Leave, nudVin.Leave, nudDCR.Leave

        Dim numeric As NumericUpDown = CType(sender, NumericUpDown)
        ' Index 1 of an up-down control's children is its edit box. If the user left it blank, the
        ' current Value is written back, padded to DecimalPlaces digits; for example, 2 decimal
        ' places gives the format "0.00".
        If numeric.Controls.Item(1).Text = "" Then
            numeric.Controls.Item(1).Text = Format(numeric.Value, "0.".PadRight(numeric.DecimalPlaces + 2, "0"c))
        End If

    End Sub
    ''' <summary>
    ''' Not gated by FormLoaded, so toggling the box always recalculates. Rc is editable only when
    ''' it takes part in the formulas.
    ''' </summary>
    Private Sub chkUseRc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseRc.CheckedChanged
        Action_48_3()

        If chkUseRc.Checked = True Then

            nudSSNRc.Enabled = True
        Else
            nudSSNRc.Enabled = False
        End If
    End Sub
    Private Sub cboRecCb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRecCb.SelectedIndexChanged
        If FormLoaded = True Then
            ' Only the recommendation is refreshed here, and txtSSNCb is updated to show the same
            ' capacitor that Action_48_3 reads from cboRecCb.
            Action_48_2()
            If cboRecCb.SelectedIndex >= 0 Then
                txtSSNCb.Text = cboRecCb.SelectedItem.ToString
            End If
        End If
    End Sub
    Private Sub btnCoppyLoopA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCoppyLoopA.Click
        ' Matches on the item's display text, so renaming a dropdown item silently sends it to
        ' Case Else, which copies nothing.
        Dim CScurrentselectedtype As String = cboCurrentSenseType.SelectedItem.ToString   'Reads current sense type specified in Current sense design tool
        Select Case CScurrentselectedtype
            'sets combo boxes on soquia GUI based on selections. "Can add support for paralleled loops if needed, would need equations")
            Case "DCR"
                ' The type and power-stage indices written in each Case are the inverse of the
                ' mapping in the Load handler, so reopening the tool shows the same type. Each
                ' type copies only the values its network uses: the gain always, Rb and Rc where
                ' they exist, and Cb only when a capacitor is selected.
                frmMain.frmSequoiaCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0
                frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                If cboRecCb.SelectedIndex >= 0 Then
                    frmMain.frmSequoiaCurrentSense.cboLoopACb.SelectedItem = cboRecCb.SelectedItem
                End If
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopARb, nudSSNRb.Value)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopARc, nudSSNRc.Value)
                frmMain.frmSequoiaCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                ' Copies the gain text as displayed, already rounded to two decimals, rather than
                ' the unrounded value.
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopAIsenGain, txtISenseGain.Text)
            Case "Traveler/Voyager"
                frmMain.frmSequoiaCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 1
                frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 0
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopAIsenGain, txtISenseGain.Text)
            ' Denali copies the gain and Rb only, matching the controls its branch leaves visible.
            Case "Sapphire/Denali"
                frmMain.frmSequoiaCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 1
                frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 2
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopAIsenGain, txtISenseGain.Text)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopARb, nudSSNRb.Value)
            Case "BigRock"
                frmMain.frmSequoiaCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 1
                frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                If cboRecCb.SelectedIndex >= 0 Then
                    frmMain.frmSequoiaCurrentSense.cboLoopACb.SelectedItem = cboRecCb.SelectedItem
                End If
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopARb, nudSSNRb.Value)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopARc, nudSSNRc.Value)
                frmMain.frmSequoiaCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopAIsenGain, txtISenseGain.Text)
            Case "Sense Resistor"
                frmMain.frmSequoiaCurrentSense.cboLoopACurrentSenseType.SelectedIndex = 0
                frmMain.frmSequoiaCurrentSense.cboLoopAPowerStage.SelectedIndex = 1
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopARb, nudSSNRb.Value)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopARc, nudSSNRc.Value)
                frmMain.frmSequoiaCurrentSense.chkLoopAUseRc.Checked = chkUseRc.Checked
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopAIsenGain, txtISenseGain.Text)
            Case Else
        End Select
    End Sub
    Private Sub btnCopyLoopB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyLoopB.Click
        ' Same copy as the loop A button, written to the loop B controls with identical index
        ' mapping; a change to one handler needs the same change in the other.
        Dim CScurrentselectedtype As String = cboCurrentSenseType.SelectedItem.ToString
        Select Case CScurrentselectedtype
            'sets combo boxes on soquia GUI based on selections. "Can add support for paralleled loops if needed, would need equations")
            Case "DCR"
                frmMain.frmSequoiaCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 0
                frmMain.frmSequoiaCurrentSense.cboLoopBPowerStage.SelectedIndex = 0
                If cboRecCb.SelectedIndex >= 0 Then
                    frmMain.frmSequoiaCurrentSense.cboLoopBCb.SelectedItem = cboRecCb.SelectedItem
                End If
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBRb, nudSSNRb.Value)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBRc, nudSSNRc.Value)
                frmMain.frmSequoiaCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBIsenGain, txtISenseGain.Text)
            Case "Traveler/Voyager"
                frmMain.frmSequoiaCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
                frmMain.frmSequoiaCurrentSense.cboLoopBPowerStage.SelectedIndex = 0
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBIsenGain, txtISenseGain.Text)
            Case "Sapphire/Denali"
                frmMain.frmSequoiaCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
                frmMain.frmSequoiaCurrentSense.cboLoopBPowerStage.SelectedIndex = 2
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBIsenGain, txtISenseGain.Text)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBRb, nudSSNRb.Value)
            Case "BigRock"
                frmMain.frmSequoiaCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 1
                frmMain.frmSequoiaCurrentSense.cboLoopBPowerStage.SelectedIndex = 1
                If cboRecCb.SelectedIndex >= 0 Then
                    frmMain.frmSequoiaCurrentSense.cboLoopBCb.SelectedItem = cboRecCb.SelectedItem
                End If
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBRb, nudSSNRb.Value)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBRc, nudSSNRc.Value)
                frmMain.frmSequoiaCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBIsenGain, txtISenseGain.Text)
            Case "Sense Resistor"
                frmMain.frmSequoiaCurrentSense.cboLoopBCurrentSenseType.SelectedIndex = 0
                frmMain.frmSequoiaCurrentSense.cboLoopBPowerStage.SelectedIndex = 1
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBRb, nudSSNRb.Value)
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBRc, nudSSNRc.Value)
                frmMain.frmSequoiaCurrentSense.chkLoopBUseRc.Checked = chkUseRc.Checked
                SetValue(frmMain.frmSequoiaCurrentSense.nudLoopBIsenGain, txtISenseGain.Text)
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Opens the help document for this tool through the shared help launcher.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        'launches help file
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.CurrentSenseDesignTool)
    End Sub
End Class
