''' <summary>
''' Helps the user size the input voltage and input current sense networks for a chosen sense type,
''' then copies the computed gains into the main form's input settings. Resistor, shunt and
''' amplifier inputs feed Action_11_3, which derives the digitized maximums and sense gains and
''' flags any gain above 4095 through ErrorProvider1. cboVinMax_SelectedIndexChanged fills in the
''' recommended R1, R2, C1 and Rp for the selected Vin range. Numeric and sense type changes rerun
''' both routines, but only after Load sets FormLoaded. When the user closes the form it is only
''' hidden, and showing it again or a PropertyChanged from the main form calls RefreshForm, which
''' resets the sense type.
''' </summary>
Public Class TahoeInputSenseDesignTool
    ''' <summary>
    ''' Indices into cboInputSenseType's items; btnCopy_Click matches the same entries by their item
    ''' text instead.
    ''' </summary>
    Private ISTDisabledEstimate As Integer = 0
    Private ISTPISense As Integer = 1
    Private ISTCurrentSenseAmplifier As Integer = 2

    ''' <summary>
    ''' Indices into cboVinMax's items; cboVinMax_SelectedIndexChanged compares against the literals
    ''' 0 and 1 rather than these fields.
    ''' </summary>
    Private VM8V As Integer = 0
    Private VM16V As Integer = 1
    Private VM24V As Integer = 2

    Private ControlDictionary As Dictionary(Of String, RegisterClass) = New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Stays False during Load so that the guarded handlers skip the control changes Load makes
    ''' itself; it is set True as Load's last step.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to frmMain so that its PropertyChanged event calls RefreshForm for as long as this
    ''' form exists.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub

    Private Sub DesignTool_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        ' The FormLoaded check keeps this from calling RefreshForm before Load has finished.
        If Me.Visible = True And FormLoaded = True Then
            RefreshForm()
        End If

    End Sub

    Private Sub TahoeInputSenseDesignTool_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both providers walk ErrorProvider1's container, so error and warning icons sit at the
        ' same padding and alignment on every nested control.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        ' Runs while FormLoaded is False, so it uses the designer's starting values; setting
        ' cboVinMax next fires its unguarded handler if the index changes, filling the recommended
        ' parts.
        Call Action_11_3()

        'set the Vin max to 16V
        cboVinMax.SelectedIndex = VM16V

        Call RefreshForm()

        FormLoaded = True
    End Sub

    ''' <summary>
    ''' Setting index 0 fires cboInputSenseType_SelectedIndexChanged only if the index actually
    ''' changes and FormLoaded is True, which rebuilds the layout and results; the listed part
    ''' numbers are then held at that first type by disabling the selector.
    ''' </summary>
    Private Sub RefreshForm()

        'Set Default setting
        cboInputSenseType.SelectedIndex = 0

        Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "XDPE10251", "XDPE10281", "XDPE10251B", "XDPE10281B"
                cboInputSenseType.Enabled = False
            Case Else
                cboInputSenseType.Enabled = True

        End Select

    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim baseParams As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED makes Windows paint the form and its children double-buffered,
            ' which cuts flicker when many controls toggle visibility at once.
            Const WS_EX_COMPOSITED As Integer = &H2000000
            baseParams.ExStyle = baseParams.ExStyle Or WS_EX_COMPOSITED
            Return baseParams
        End Get
    End Property

    ''' <summary>
    ''' A user close is cancelled and the form is hidden instead, so the same instance and its
    ''' inputs survive; shutdown, Application.Exit and owner closing are let through.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Please note this check for the CloseReason is located at highest 
        ' in the form closing event otherwise 
        ' application will not shutdown it will remain running.

        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso
        e.CloseReason <> CloseReason.ApplicationExitCall AndAlso
        e.CloseReason <> CloseReason.FormOwnerClosing Then

            ' Cancel the close event.      
            e.Cancel = True
        End If

        ' The base method raises FormClosing with Cancel already decided, so subscribers see the
        ' final state.
        MyBase.OnFormClosing(e)

        ' Runs in every case, including the exits that were not cancelled.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Recurses depth-first into each control's children, so controls inside panels also get the
    ''' 5-pixel middle-right icon placement.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        Dim control As Control


        For Each control In controls
            Provider.SetIconPadding(control, 5)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)

            setIconPadding(Provider, control.Controls)
        Next

    End Sub
    ''' <summary>
    ''' Depth-first walk that appends each non-empty error text from the provider to errors, parents
    ''' before their children.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, errors As List(Of String))
        Dim control As Control
        Dim err As String
        For Each control In controls
            err = provider.GetError(control)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            ErrorProviderErrorsList(provider, control.Controls, errors)

        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        'Returns the error for a UI control
        Return Me.ErrorProvider1.GetError(sender)
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        Me.ErrorProvider1.SetError(sender, errorString)
    End Sub
    ''' <summary>
    ''' Uses the separate WarningProvider, so warnings carry their own icon and do not count as
    ''' errors in btnCopy_Click's check.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        Me.WarningProvider.SetError(sender, warningString)
    End Sub

    Private Sub cboInputSenseType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboInputSenseType.SelectedIndexChanged


        ' Ignored during Load; RefreshForm's reset to index 0 only reaches here after FormLoaded
        ' is set.
        If FormLoaded = True Then
            If cboInputSenseType.SelectedIndex = ISTPISense Then
                picInputSenseType.Image = My.Resources.InputSensePISense

                'set up UI for PI Sense
                lblRSNRp.Visible = True
                txtRSNRp.Visible = True
                lblRSNRpUnit.Visible = True
                chkUseRp.Visible = True
                lblSSNRp.Visible = True
                nudSSNRp.Visible = True
                lblSSNRpUnit.Visible = True

                ' The amplifier gain is read only by the non-PI branch of Action_11_3, so its
                ' panel is hidden for PI Sense.
                pnlAmpGain.Visible = False

                lblIinMax.Enabled = True
                nudIinMax.Enabled = True
                lblIinMaxUnit.Enabled = True
                lblIinSenseGain.Enabled = True
                txtIinSenseGain.Enabled = True
                lblIinMaxDigitized.Enabled = True
                txtIinMaxDigitized.Enabled = True
                lblIinMaxDigitizedUnit.Enabled = True
            ElseIf cboInputSenseType.SelectedIndex = ISTCurrentSenseAmplifier Then
                picInputSenseType.Image = My.Resources.InputSenseCurrentSenseAmplifier

                'set up UI for Current Sense Amplifier
                lblRSNRp.Visible = False
                txtRSNRp.Visible = False
                lblRSNRpUnit.Visible = False
                chkUseRp.Visible = False
                lblSSNRp.Visible = False
                nudSSNRp.Visible = False
                lblSSNRpUnit.Visible = False

                pnlAmpGain.Visible = True
                lblIinMax.Enabled = True
                nudIinMax.Enabled = True
                lblIinMaxUnit.Enabled = True
                lblIinSenseGain.Enabled = True
                txtIinSenseGain.Enabled = True
                lblIinMaxDigitized.Enabled = True
                txtIinMaxDigitized.Enabled = True
                lblIinMaxDigitizedUnit.Enabled = True
            Else
                lblRSNRp.Visible = False
                txtRSNRp.Visible = False
                lblRSNRpUnit.Visible = False
                chkUseRp.Visible = False
                lblSSNRp.Visible = False
                nudSSNRp.Visible = False
                lblSSNRpUnit.Visible = False

                pnlAmpGain.Visible = True
                lblIinMax.Enabled = False
                nudIinMax.Enabled = False
                lblIinMaxUnit.Enabled = False
                lblIinSenseGain.Enabled = False
                txtIinSenseGain.Enabled = False
                lblIinMaxDigitized.Enabled = False
                txtIinMaxDigitized.Enabled = False
                lblIinMaxDigitizedUnit.Enabled = False

            End If
            'Call UI Design
            Call Action_11_3()
            Call cboVinMax_SelectedIndexChanged(cboVinMax, EventArgs.Empty)

        End If
    End Sub
    Private Sub Action_11_3()
        Dim Vin As Single
        Dim Iin As Single
        Dim R1 As Single
        Dim R2 As Single
        Dim Rp As Single
        Dim Rs As Single
        Dim Ks_Vin As Single
        Dim Ks_Iin As Single
        Dim Vin_Sense_Gain As Single
        Dim Iin_Sense_Gain As Single

        ' Fixed constants for the formulas below; this Iin is not nudIinMax, which only
        ' cboVinMax_SelectedIndexChanged reads.
        Vin = 1.5
        Iin = 150
        Ks_Vin = 12
        Ks_Iin = 32


        R1 = Convert.ToSingle(nudSSNR1.Value)
        R2 = Convert.ToSingle(nudSSNR2.Value)
        Rp = Convert.ToSingle(nudSSNRp.Value)
        Rs = Convert.ToSingle(nudRshunt.Value)

        'Set Max input
        If cboVinMax.SelectedIndex = VM8V Then

        ElseIf cboVinMax.SelectedIndex = VM16V Then

        Else

        End If

        ' PI Sense example with R1 = 100: Vin max is 1.5 + 150 * 100 / 1000 = 16.50, and the Vin
        ' gain is round(2.3438 * 101.38 / 85000 * 12 * 16384) = 550.
        If cboInputSenseType.SelectedIndex = ISTPISense Then
            'Digitized Vin max
            'Vin_Max_Digitized = Vin + Iin * R1 / 1000
            Dim Vin_Max_Digitized As Single = Vin + Iin * R1 / 1000

            txtVinMaxDigitized.Text = Format(Vin_Max_Digitized, "0.00")

            'Digitized Vin Sense Gain (CAN reg x8B)

            'VIN Sense GAIN = 2.3438* (R1+1.38) /85000[ohm] *Ks_Vin*(2^14)
            Vin_Sense_Gain = Math.Round(2.3438 * (R1 + 1.38) / 85000 * Ks_Vin * (2 ^ 14))
            txtVinSenseGain.Text = Format(Vin_Sense_Gain, "0")

            'Digitized Iin max
            'Iin Sense GAIN = 2^12 * (2.3438 /Rs) * (2R1+ Rp)/Rp
            If chkUseRp.Checked = True Then
                ' The Rp path scales the no-Rp result by (2R1 + Rp) / Rp, so a larger Rp brings it
                ' toward 54 / Rs; Rp = 0 would divide by zero here.
                Dim Iin_Max_Digitized As Single = 54 * (2 * R1 + Rp) / (Rp * Rs)

                txtIinMaxDigitized.Text = Format(Iin_Max_Digitized, "0")

                Iin_Sense_Gain = Math.Round(((2 ^ 12) * (2.3438 / (Rs * 10)) * ((2 * R1 + Rp) / Rp)))
                txtIinSenseGain.Text = Format(Iin_Sense_Gain, "0")
            Else
                ' Example with Rs = 1: Iin max is 54 / 1 = 54.00, and the gain is round(4096 *
                ' 2.3438 / 10) = round(960.02) = 960.
                Dim Iin_Max_Digitized As Single = 54 / Rs
                txtIinMaxDigitized.Text = Format(Iin_Max_Digitized, "0.00")

                Iin_Sense_Gain = Math.Round(((2 ^ 12) * 2.3438 / (Rs * 10)))
                txtIinSenseGain.Text = Format(Iin_Sense_Gain, "0")

            End If

        Else
            ' Divider example with R1 = 19.1 and R2 = 1.54: 1.2 * 20.64 / 1.54 ≈ 16.08, so the Vin
            ' gain is round(16.083 * 32) = 515. The gain text is formatted "0.00", shown as
            ' "515.00".
            Dim Vin_Max_Digitized As Single = 1.2 * (R1 + R2) / R2
            txtVinMaxDigitized.Text = Format(Vin_Max_Digitized, "0.00")

            ' Math.Round rounds halves to even, so a product of exactly 514.5 would give 514.
            Vin_Sense_Gain = Math.Round(Vin_Max_Digitized * 32)
            txtVinSenseGain.Text = Format(Vin_Sense_Gain, "0.00")

            ' Example with an amplifier gain of 50 and Rs = 1: 1200 / 50 = 24.00 A, and the Iin
            ' gain is round(24 * 32) = 768; a zero gain or zero shunt would divide by zero.
            Dim Iin_Max_Digitized As Single = 1200 / (Convert.ToSingle(nudCurrentSenseAmpGain.Value) * Rs)
            txtIinMaxDigitized.Text = Format(Iin_Max_Digitized, "0.00")
            Iin_Sense_Gain = Math.Round(Iin_Max_Digitized * Ks_Iin)
            txtIinSenseGain.Text = Format(Iin_Sense_Gain, "0")

        End If

        ' Each check sets btnCopy.Enabled; the Iin check that follows leaves it off while the Vin
        ' gain is over.
        If Vin_Sense_Gain > 4095 Then
            ' The error text is what btnCopy_Click checks, so a flagged gain blocks copying even
            ' if the button is clicked.
            SetError(txtVinSenseGain, "Vin sense gain must be less than 4095")
            btnCopy.Enabled = False
        Else
            SetError(txtVinSenseGain, "")
            btnCopy.Enabled = True
        End If

        If Iin_Sense_Gain > 4095 Then
            SetError(txtIinSenseGain, "Iin sense gain must be less than 4095")
            btnCopy.Enabled = False
        Else
            SetError(txtIinSenseGain, "")
            btnCopy.Enabled = Vin_Sense_Gain <= 4095
        End If

    End Sub
    Private Sub cboVinMax_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVinMax.SelectedIndexChanged

        Dim Rs As Single
        Dim Iin As Single
        Dim R1 As Single
        Dim Rp As Single

        ' PI Sense recommends equal R1 and R2 per Vin range and a 47 pF C1; the numbers assigned
        ' to Text become strings by implicit conversion.
        If cboInputSenseType.SelectedIndex = ISTPISense Then

            'recommended R1 and R2
            If cboVinMax.SelectedIndex = 0 Then
                txtRecR1.Text = 45
                txtRecR2.Text = 45
            ElseIf cboVinMax.SelectedIndex = 1 Then
                txtRecR1.Text = 100
                txtRecR2.Text = 100
            Else
                txtRecR1.Text = 140
                txtRecR2.Text = 140
            End If
            lblRSNC1Unit.Text = "pF"
            txtRecC1.Text = 47

            ' nudRshunt is in mΩ, as in the formulas of Action_11_3.
            Rs = Convert.ToSingle(nudRshunt.Value)

            ' Rp depends on nudIinMax and nudRshunt, which is why nud_ValueChanged reruns this
            ' handler before Action_11_3.
            Iin = Convert.ToSingle(nudIinMax.Value)

            ' Rp is only computed when Iin * Rs exceeds 54, which keeps the denominator below
            ' positive. Example: 100 A and 1 mΩ give Rp = 2 * 100000 * 54 / (100 -
            ' 54) ≈ 234783 Ω, shown as "235" kΩ. With the default 1 A and 1 mΩ the result is
            ' "N/A".
            If Iin * Rs / 54 > 1 Then
                'Calculate Rp
                R1 = txtRecR1.Text * 1000
                Rp = 2 * R1 * 54 / (Iin * Rs - 54)
                txtRSNRp.Text = Format(Rp / 1000, "0")

            Else

                txtRSNRp.Text = "N/A"

            End If

        Else

            'recommended R1 and R2
            If cboVinMax.SelectedIndex = 0 Then
                ' Divider sense keeps R2 at 1.54 and raises R1 with the Vin range; C1 switches to
                ' 0.1 uF.
                txtRecR1.Text = 9.1
                txtRecR2.Text = 1.54
            ElseIf cboVinMax.SelectedIndex = 1 Then
                txtRecR1.Text = 19.1
                txtRecR2.Text = 1.54
            Else
                txtRecR1.Text = 30
                txtRecR2.Text = 1.54
            End If
            lblRSNC1Unit.Text = "uF"
            txtRecC1.Text = "0.1"

        End If
    End Sub

    ''' <summary>
    ''' Every numeric input refreshes both the recommendations and the derived gains; sender is
    ''' passed on but the Vin handler ignores it.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudRshunt.ValueChanged, nudSSNRp.ValueChanged, nudSSNR2.ValueChanged, nudSSNR1.ValueChanged, nudIinMax.ValueChanged, nudCurrentSenseAmpGain.ValueChanged

        If FormLoaded = True Then
            Call cboVinMax_SelectedIndexChanged(sender, e)
            Call Action_11_3()

        End If
    End Sub
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudRshunt.Leave, nudSSNRp.Leave, nudSSNR2.Leave, nudSSNR1.Leave, nudIinMax.Leave, nudCurrentSenseAmpGain.Leave
        Dim nud As NumericUpDown = DirectCast(sender, NumericUpDown)

        ' Controls(1) is the NumericUpDown's text box; if the user clears it, the current Value is
        ' written back, padded to DecimalPlaces digits, so 2 decimal places give the format
        ' "0.00".
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' Copying is refused while either gain carries an error from Action_11_3.
        If (ErrorProvider1.GetError(txtVinSenseGain).Length > 0) OrElse (ErrorProvider1.GetError(txtIinSenseGain).Length > 0) Then
            Exit Sub
        End If

        ' Matches on the item text; an entry matching none of the three cases copies nothing. Each
        ' value must lie within the target control's Minimum and Maximum, since
        ' NumericUpDown.Value throws ArgumentOutOfRangeException otherwise.
        Select Case cboInputSenseType.SelectedItem.ToString
            Case "Disabled/Estimate"
                frmMain.frmTahoeInputSettings.cboIinSource.SelectedIndex = 0

                frmMain.frmTahoeInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmTahoeInputSettings.nudVinSenseR2.Value = nudSSNR2.Value

                ' CSng parses the "0.00"-formatted gain text back into a number.
                frmMain.frmTahoeInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)

            Case "PI Sense"
                ' The PI gains go to their own nudPi fields, and cboIinSource takes index 3,
                ' versus 2 for the amplifier and 0 for Disabled/Estimate.
                frmMain.frmTahoeInputSettings.cboIinSource.SelectedIndex = 3

                frmMain.frmTahoeInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmTahoeInputSettings.nudVinSenseR2.Value = nudSSNR2.Value

                frmMain.frmTahoeInputSettings.nudPiVinSenseGain.Value = CSng(txtVinSenseGain.Text)

                frmMain.frmTahoeInputSettings.nudPiIinSenseGain.Value = CSng(txtIinSenseGain.Text)

            Case "Current Sense Amplifier"
                frmMain.frmTahoeInputSettings.cboIinSource.SelectedIndex = 2

                frmMain.frmTahoeInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmTahoeInputSettings.nudVinSenseR2.Value = nudSSNR2.Value

                frmMain.frmTahoeInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)
                frmMain.frmTahoeInputSettings.nudIinSenseGain.Value = CSng(txtIinSenseGain.Text)


        End Select

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens this tool's entry in the help documents.
        HelpDocuments.LaunchHelpFile(TahoeHelpDocumentsModule.TahoeHelpDocuments.InputSenseDesignTool)
    End Sub
End Class
