''' <summary>
''' Computes Vin and Iin sense gains and recommended sense-network parts for the selected device's
''' input sense mode, and copies accepted results into frmMain.frmSierraInputSettings. Changing the
''' sense type or any of the six numeric inputs reruns Action_11_2 and then Action_11_3. Action_11_2
''' fills recommended resistor and capacitor values and Rp. Action_11_3 computes digitized maxima
''' and gains, and flags any gain over 4095 through ErrorProvider1. Changing Vin max reruns only
''' Action_11_2, and FormLoaded keeps most handlers idle until Load finishes. Showing the form or a
''' main-form PropertyChanged rebuilds the sense-type list for the current part number, and closing
''' only hides the form unless Windows, the application or the owner is shutting down.
''' </summary>
Public Class SierraInputSenseDesignTool
    ''' <summary>
    ''' Positions in cboInputSenseType: index 0 is Disabled/Estimate in both lists RefreshForm
    ''' builds, but with XDPE12283A the list has only two items, so index 1 there is Current Sense
    ''' Amplifier; the handlers compare item text for that reason.
    ''' </summary>
    Private ISTDisabledEstimate As Integer = 0
    Private ISTPISense As Integer = 1
    Private ISTCurrentSenseAmplifier As Integer = 2

    'Last Selection Conditions

    Private VM8V As Integer = 0
    ''' <summary>
    ''' These three positions in cboVinMax are read as 0 for 8 V, 1 for 16 V and any other index for
    ''' 24 V.
    ''' </summary>
    Private VM16V As Integer = 1
    Private VM24V As Integer = 2

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' False until SierraInputSenseDesignTool_Load ends; the sense-type, numeric and visibility
    ''' handlers check it so control setup during load does not start recalculation.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Bound to frmMain so its PropertyChanged event reruns RefreshForm, keeping the sense-type
    ''' list in step with the selected device.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub

    Private Sub DesignTool_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Closing only hides the form, so each later show refreshes it here; FormLoaded keeps this
        ' from running before Load has set up the form.
        If Me.Visible = True And FormLoaded = True Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraInputSenseDesignTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both providers get the same padding and middle-right alignment on every nested control,
        ' so error and warning icons sit in the same place.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        Action_11_3()
        ' When the index changes this raises cboVinMax_SelectedIndexChanged, which has no
        ' FormLoaded check, so the 16 V recommendations are filled during load.
        cboVinMax.SelectedIndex = VM16V
        ' RefreshForm selects Disabled/Estimate while FormLoaded is still False, so the panel and
        ' picture update in cboInputSenseType_SelectedIndexChanged is skipped at load.
        RefreshForm()
        FormLoaded = True
    End Sub
    Private Sub RefreshForm()

        ' The list is rebuilt on every refresh, so an earlier selection is lost and the form
        ' returns to Disabled/Estimate.
        cboInputSenseType.Items.Clear()
        If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "XDPE12283A" Then
            cboInputSenseType.Items.Add("Disabled/Estimate")
            cboInputSenseType.Items.Add("Current Sense Amplifier")
        Else
            cboInputSenseType.Items.Add("Disabled/Estimate")
            cboInputSenseType.Items.Add("PI Sense")
            cboInputSenseType.Items.Add("Current Sense Amplifier")
        End If
        ' Clear leaves no selection, so setting index 0 changes it and, once FormLoaded is True,
        ' raises cboInputSenseType_SelectedIndexChanged to set panels and rerun both calculations.
        cboInputSenseType.SelectedIndex = ISTDisabledEstimate
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000 ' &H2000000 or  WS_EX_COMPOSITED is double buffering
            Return cp
        End Get
    End Property
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Does the user intend to close the form or hide the form? 
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso _
            e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
            e.CloseReason <> CloseReason.FormOwnerClosing Then

            ' If not then just hide the form and don't actually close it.
            e.Cancel = True
        End If
        ' Call the base class's OnFormClosing(e) to do stuff like raising the related events
        ' and in reality to close the form and don't forget to process the param EventArgs 
        ' By the way Event arguments required by base class method. e is FormClosingEventArgs object
        MyBase.OnFormClosing(e)

        ' With the close cancelled the instance stays alive hidden, and showing it again goes
        ' through DesignTool_VisibleChanged.
        Me.Hide()
    End Sub
#Region "Form Helper Functions"
    ''' <summary>
    ''' Recurses depth first so controls inside panels also get 5 pixels of padding and middle-right
    ''' icons, not only top-level controls.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        Dim ctrl As Control
        For Each ctrl In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Appends every non-empty error text the provider holds in the control tree to the caller's
    ''' list, parents before their children.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, _
                                               ByVal controls As Control.ControlCollection, _
                                               ByVal errors As List(Of String))
        Dim ctrl As Control
        Dim err As String
        For Each ctrl In controls
            err = provider.GetError(ctrl)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' ErrorProvider treats an empty string as no error, which Action_11_3 uses to clear a gain
    ''' flag.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
#End Region
    Private Sub cboInputSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInputSenseType.SelectedIndexChanged
        If FormLoaded = True Then
            If cboInputSenseType.SelectedItem.ToString = "PI Sense" Then
                picInputSenseType.Image = My.Resources.InputSensePISense
                pnlPiSense1.Visible = True
                pnlPiSense2.Visible = True
                pnlAmpGain.Visible = False
                pnlIin1.Visible = True
                pnlIin2.Visible = True
            ElseIf cboInputSenseType.SelectedItem.ToString = "Current Sense Amplifier" Then
                picInputSenseType.Image = My.Resources.InputSenseCurrentSenseAmplifier
                pnlPiSense1.Visible = False
                pnlPiSense2.Visible = False
                pnlAmpGain.Visible = True
                pnlIin1.Visible = True
                pnlIin2.Visible = True
            Else
                picInputSenseType.Image = My.Resources.InputSenseDisabledEstimate
                pnlPiSense1.Visible = False
                pnlPiSense2.Visible = False
                pnlAmpGain.Visible = False
                pnlIin1.Visible = False
                pnlIin2.Visible = False
            End If

            Action_11_2()
            Action_11_3()
        End If
    End Sub

    Private Sub Action_11_3()
        ' Rshunt from nudRshunt is in mΩ in these formulas; Math.Round rounds halves to the even
        ' integer.
        Const VirtualOffset As Single = 1.5 'mV
        Const NominalGainca As Single = 330
        Const Vinmax8V As Single = 8
        Const Vinmax24V As Single = 24

        Dim CurrentVinmax As Single
        Dim DetermineVinSenseGain As Single
        Dim DetermineIinSenseGain As Single
        Dim DetermineIinMaxDigitized As Single

        Dim Vin1 As Single
        Dim Vin2 As Single
        Dim NewVin As Single
        Dim NewIin As Single
        Dim SSNRp As Single
        Dim Rshunt As Single


        Vin1 = System.Convert.ToSingle(nudSSNR1.Value)
        Vin2 = System.Convert.ToSingle(nudSSNR2.Value)
        SSNRp = System.Convert.ToSingle(nudSSNRp.Value)
        Rshunt = System.Convert.ToSingle(nudRshunt.Value)

        If cboVinMax.SelectedIndex = VM8V Then
            CurrentVinmax = Vinmax8V
        ElseIf cboVinMax.SelectedIndex = VM16V Then
            CurrentVinmax = Vinmax8V * 2
        Else
            CurrentVinmax = Vinmax24V
        End If


        ' Only the PI Sense item gets the PI formulas. Every other selection, including
        ' Disabled/Estimate and none, takes the amplifier formulas.
        If CStr(cboInputSenseType.SelectedItem) = "PI Sense" Then
            '****************** PI SENSE Calculations ******************
            NewVin = VirtualOffset + NominalGainca * Vin1 / 1000
            txtVinMaxDigitized.Text = Format(NewVin, "0.00")
            ' Example with Vin1 = 47: NewVin = 1.5 + 330*47/1000 = 17.01, and the gain is
            ' 2.3438*48.38/85000*24*16384 ≈ 524.57, rounded to 525.
            DetermineVinSenseGain = Math.Round(2.3438 * (Vin1 + 1.38) / 85000 * Vinmax24V * (2 ^ 14))
            txtVinSenseGain.Text = Format(DetermineVinSenseGain, "0")

            If chkUseRp.Checked = True Then

                ' Rp scales the range by (2*Vin1 + Rp)/Rp; with Vin1 = 47, Rp = 110 and Rshunt = 1
                ' the factor is 204/110 ≈ 1.8545, the maximum ≈ 100.1 shows as 100 and the gain ≈
                ' 480.01*1.8545 rounds to 890.
                DetermineIinMaxDigitized = 54 * (2 * Vin1 + SSNRp) / (SSNRp * Rshunt)
                txtIinMaxDigitized.Text = Format(DetermineIinMaxDigitized, "0")
                DetermineIinSenseGain = Math.Round((((2 ^ 12) * (2.3438 / (Rshunt * 20))) * ((2 * Vin1 + SSNRp) / SSNRp)))
                txtIinSenseGain.Text = Format(DetermineIinSenseGain, "0")
            Else
                ' Without Rp, Rshunt = 1 mΩ gives 54.00 and a gain of 4096*2.3438/20 ≈ 480.01,
                ' rounded to 480.
                DetermineIinMaxDigitized = 54 / Rshunt
                txtIinMaxDigitized.Text = Format(DetermineIinMaxDigitized, "0.00")
                DetermineIinSenseGain = Math.Round((((2 ^ 12) * 2.3438) / (Rshunt * 20)))
                txtIinSenseGain.Text = Format(DetermineIinSenseGain, "0")
            End If
        Else
            '****************** CURRENT SENSE AMP Calculations ******************
            NewVin = 1.2 * (Vin1 + Vin2) / Vin2
            txtVinMaxDigitized.Text = Format(NewVin, "0.00")
            ' Example with Vin1 = 19.1 and Vin2 = 1.54: 1.2*20.64/1.54 ≈ 16.08, and 16.08*32 ≈
            ' 514.7 rounds to 515.
            DetermineVinSenseGain = Math.Round(NewVin * 32)

            txtVinSenseGain.Text = Format(DetermineVinSenseGain, "0.00")
            ' Example with amplifier gain 20 and Rshunt = 1 mΩ: 1200/20 = 60.00, and the gain is
            ' 60*8 = 480.
            NewIin = (1200 / (System.Convert.ToSingle(nudCurrentSenseAmpGain.Value) * Rshunt))
            txtIinMaxDigitized.Text = Format(NewIin, "0.00")
            DetermineIinSenseGain = Math.Round(NewIin * 8)

            txtIinSenseGain.Text = Format(DetermineIinSenseGain, "0")
        End If

        ' Exactly 4095 passes. The Iin check below sets btnCopy.Enabled again, and leaves it off
        ' while the Vin gain is over.
        If (DetermineVinSenseGain > 4095) Then
            SetError(txtVinSenseGain, "Vin sense gain must be less than 4095")
            btnCopy.Enabled = False
        Else
            SetError(txtVinSenseGain, "")
            btnCopy.Enabled = True
        End If

        ' btnCopy_Click also reads these error texts, so a flagged gain blocks copying apart from
        ' the button state.
        If (DetermineIinSenseGain > 4095) Then
            SetError(txtIinSenseGain, "Iin sense gain must be less than 4095")
            btnCopy.Enabled = False
        Else
            SetError(txtIinSenseGain, "")
            btnCopy.Enabled = DetermineVinSenseGain <= 4095
        End If
    End Sub

    Private Sub cboVinMax_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVinMax.SelectedIndexChanged
        ' Unlike the other handlers this has no FormLoaded check, so it also runs while Load sets
        ' the initial Vin max.
        Action_11_2()
    End Sub

    Private Sub Action_11_2()

        ' PI recommendations are kΩ values, multiplied by 1000 below, with C1 in pF; the other
        ' branch gives a divider with C1 in uF.
        If CStr(cboInputSenseType.SelectedItem) = "PI Sense" Then
            If cboVinMax.SelectedIndex = VM8V Then
                txtRecR1.Text = 45
                txtRecR2.Text = 45
            ElseIf cboVinMax.SelectedIndex = VM16V Then
                txtRecR1.Text = 47
                txtRecR2.Text = 47
            Else
                txtRecR1.Text = 66
                txtRecR2.Text = 66
            End If
            lblRSNC1Unit.Text = "pF"
            txtRecC1.Text = 47

            Dim Rshunt As Single
            Dim DetermineRSNRp As Single
            Dim R1Value As Single


            ' nudRshunt is in mΩ, as in the formulas of Action_11_3.
            Rshunt = System.Convert.ToSingle(nudRshunt.Value)

            Dim Val1 As Single = System.Convert.ToSingle(nudIinMax.Value) * Rshunt / 54
            ' 54/Rshunt is the digitized maximum without Rp in Action_11_3, so Rp is only needed
            ' when the requested IinMax exceeds it; for Rshunt = 1 that means above 54.
            If Val1 > 1 Then

                R1Value = CDbl(txtRecR1.Text) * 1000
                ' Example with IinMax = 100, Rshunt = 1 mΩ and R1 = 47 kΩ:
                ' 2*47000*54/(100-54) ≈ 110348 Ω, shown as 110.
                DetermineRSNRp = (2 * R1Value * 54) / (System.Convert.ToSingle(nudIinMax.Value) * Rshunt - 54)
                ' The formula solves the Action_11_3 Rp case, 54*(2*R1 + Rp)/(Rp*Rshunt) = IinMax,
                ' for Rp; the result in Ω is shown in kΩ.
                txtRSNRp.Text = Format(DetermineRSNRp / 1000, "0")
            Else
                txtRSNRp.Text = "N/A"
            End If
        Else
            ' Each pair puts 1.2*(R1 + R2)/R2 from Action_11_3 just above the chosen maximum: 8.29
            ' for 8 V, 16.08 for 16 V and 24.58 for 24 V.
            If cboVinMax.SelectedIndex = VM8V Then
                txtRecR1.Text = 9.1
                txtRecR2.Text = 1.54
            ElseIf cboVinMax.SelectedIndex = VM16V Then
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

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudCurrentSenseAmpGain.ValueChanged, nudIinMax.ValueChanged, nudRshunt.ValueChanged, nudSSNR1.ValueChanged, nudSSNR2.ValueChanged, nudSSNRp.ValueChanged
        ' Any of the six numeric inputs can change the recommendations and the gains, so both
        ' rerun once loading has finished.
        If FormLoaded Then
            Action_11_2()
            Action_11_3()
        End If
    End Sub


    Private Sub nud_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles nudCurrentSenseAmpGain.Leave, nudIinMax.Leave, nudRshunt.Leave, nudSSNR1.Leave, nudSSNR2.Leave, nudSSNRp.Leave
        Dim nud As NumericUpDown = sender
        ' If the user emptied the edit text, it is refilled from Value; with DecimalPlaces = 2 the
        ' pattern is "0.00", so 3 shows as 3.00.
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub


    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' A second check beside btnCopy.Enabled: nothing is copied while either gain carries an
        ' error text.
        If ErrorProvider1.GetError(txtVinSenseGain).Length > 0 Then
            Exit Sub
        End If
        If ErrorProvider1.GetError(txtIinSenseGain).Length > 0 Then
            Exit Sub
        End If

        Dim inputcurrentsensetype As String = cboInputSenseType.SelectedItem.ToString()
        ' Disabled/Estimate writes only the Vin gain, PI Sense the two Pi gain controls, and the
        ' amplifier both standard gains; cboIinSource gets 0, 1, or for PI Sense 3, or 0 with
        ' XDPE12283A.
        Select Case inputcurrentsensetype
            Case "Disabled/Estimate"
                Dim str As String = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                If str = "XDPE12283A" Then
                    'Adding Iin Source in dropdownlist
                    frmMain.frmSierraInputSettings.cboIinSource.SelectedIndex = 0
                Else
                    frmMain.frmSierraInputSettings.cboIinSource.SelectedIndex = 0
                End If
                frmMain.frmSierraInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSierraInputSettings.nudVinSenseR2.Value = nudSSNR2.Value
                ' CSng parses the displayed text, so the copied gain is the rounded value shown;
                ' for example "515.00" becomes 515.
                frmMain.frmSierraInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)
            Case "PI Sense"

                Dim str As String = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                If str = "XDPE12283A" Then
                    'Adding Iin Source in dropdownlist
                    frmMain.frmSierraInputSettings.cboIinSource.SelectedIndex = 0
                Else
                    frmMain.frmSierraInputSettings.cboIinSource.SelectedIndex = 3
                End If
                frmMain.frmSierraInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSierraInputSettings.nudVinSenseR2.Value = nudSSNR2.Value
                frmMain.frmSierraInputSettings.nudPiVinSenseGain.Value = CSng(txtVinSenseGain.Text)
                frmMain.frmSierraInputSettings.nudPiIinSenseGain.Value = CSng(txtIinSenseGain.Text)


            Case "Current Sense Amplifier"

                Dim str As String = GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                If str = "XDPE12283A" Then
                    'Adding Iin Source in dropdownlist
                    frmMain.frmSierraInputSettings.cboIinSource.SelectedIndex = 1
                Else
                    frmMain.frmSierraInputSettings.cboIinSource.SelectedIndex = 1
                End If

                frmMain.frmSierraInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSierraInputSettings.nudVinSenseR2.Value = nudSSNR2.Value
                frmMain.frmSierraInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)
                frmMain.frmSierraInputSettings.nudIinSenseGain.Value = CSng(txtIinSenseGain.Text)
        End Select
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.InputSenseDesignTool)
    End Sub
End Class
