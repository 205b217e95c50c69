Imports System.ComponentModel

Public Class SequoiaInputSenseDesignTool
    ''' <summary>
    ''' These are positions in the full three-item sense type list.
    ''' </summary>
    Dim ISTDisabledEstimate As Integer = 0
    Dim ISTPISense As Integer = 1
    Dim ISTCurrentSenseAmplifier As Integer = 2
    ''' <summary>
    ''' These are the positions of 8V, 16V and 24V in cboVinMax.
    ''' </summary>
    Dim VM8V As Integer = 0
    Dim VM16V As Integer = 1
    Dim VM24V As Integer = 2

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False

    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Any property change on the main form rebuilds the sense type list and resets it to
    ''' Disabled/Estimate.
    ''' </summary>
    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub

    Private Sub DesignTool_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Skipped until Load has done its first refresh.
        If Me.Visible And FormLoaded = True Then   'if this form is opened or made visible....
            RefreshForm()
        End If
    End Sub

    ' Form Load
    Private Sub SequoiaInputSenseDesignTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Icons sit 5 px to the right of every control, nested ones included. Both providers use
        ' this form as their container.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        ' Exceptions during load are swallowed. FormLoaded then stays False, and the handlers
        ' gated on it do nothing.
        Try
            Action_11_3()
            ' Setting the index raises cboVinMax_SelectedIndexChanged, which fills in the
            ' recommended values.
            cboVinMax.SelectedIndex = VM16V
            RefreshForm()
            FormLoaded = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RefreshForm()
        Dim PartNumber As String = ""
        ' -1 means no device is selected, and the full three-item list is shown then.
        If SelectedDeviceIndex <> -1 Then
            PartNumber = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
        End If
        ' The list is rebuilt on every refresh and reset to index 0, which is Disabled/Estimate in
        ' both layouts, so the earlier selection is lost.
        cboInputSenseType.Items.Clear()
        ' These two parts are not offered PI Sense.
        If PartNumber = "XDPE14283A" Or PartNumber = "XDPE18287A" Then
            cboInputSenseType.Items.Add("Disabled/Estimate")
            cboInputSenseType.Items.Add("Current Sense Amplifier")
        Else
            cboInputSenseType.Items.Add("Disabled/Estimate")
            cboInputSenseType.Items.Add("PI Sense")
            cboInputSenseType.Items.Add("Current Sense Amplifier")
        End If


        cboInputSenseType.SelectedIndex = 0
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED paints the window and its children double-buffered, which reduces
            ' flicker.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Any other close reason is cancelled and the form hidden, so the instance and its entries
        ' are kept for the next show.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each _ctrl As Control In controls
            Provider.SetIconPadding(_ctrl, 5)
            Provider.SetIconAlignment(_ctrl, ErrorIconAlignment.MiddleRight)
            'Recurse
            setIconPadding(Provider, _ctrl.Controls)
        Next
    End Sub

    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, ByVal errors As List(Of String))
        For Each _ctrl As Control In controls
            Dim _err = provider.GetError(_ctrl)
            If _err.Length > 0 Then errors.Add(_err)

            'recurse
            ErrorProviderErrorsList(provider, _ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        GetError = ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' A Nothing control is ignored.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If sender IsNot Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub

    ' If the selected index of the Input Sense Type was changed then update the selection image (picture image) 
    '  and set the controls to visible/invisible as necessary.
    Private Sub cboInputSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInputSenseType.SelectedIndexChanged
        If FormLoaded = True Then
            ' Matched by text rather than index, because for some parts the list holds only two
            ' items and the positions shift.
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
            Else '' ISTDisabledEstimate,change image to DisabledEstimate, and set the appropriate lables to invisible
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

    'Recommended Sense Network Component and Calculated Characteristic values:
    'Opetion = Input Sense Type and Vin Max options
    '   Constant values based on Option: Rin, IinMax
    '   Variable values based on user input: SSNR1, SSNR2, SSNRp 
    '   Function based on sense type and option: Rp/Rin 
    '   Calculated values based on component values and User input: VinSenseGain, IinSenseGain

    'When changing one of the Recommended Values or one of the Selected Values the following update to one in the fuction list:
    'Rp/Rin change (changing SSNR1,SSNR2,SSNRp)-> update calculated characteristics: VinSenseGain, IinSenseGain
    '   Disabled/Estimate 
    'Rin change (changeing IinMaxVinMax or IinMax or Rshunt)-> update Recommended Values RSNRp, then SSNR1,SSNR2,SSNRp
    '   PI Sense
    'output current from amplifier change (changing VinMax) -> update Recommended values SSNR1,SSNR2, then SSNRp
    '   Current Sense Amplifier


    Private Sub Action_11_3()
        Dim RIN As Single
        Dim C1 As Single
        RIN = 1.5
        C1 = 330
        Dim VSOH As Single = 24    ' (V) Output voltage of PI sense circuit 24V typically
        Dim SSNR1 As Single = nudSSNR1.Value
        Dim SSNR2 As Single = nudSSNR2.Value
        Dim SSNRp As Single = nudSSNRp.Value
        ' This is the raw entry, in the milliohms shown beside it. Action_11_2 divides by 1000 to
        ' get ohms instead.
        Dim Rshunt As Single = nudRshunt.Value

        'VinMaxDigitized (N18, P23, O31) as a function of VinMax (displayed Vin Max: N6, P11, O21)
        Dim VinMaxDigitized As Single
        Dim VinSenseGain As Single
        Dim IinSenseGain As Single
        Dim VinMax As Integer
        If cboVinMax.SelectedIndex = VM8V Then
            VinMax = 8
        ElseIf cboVinMax.SelectedIndex = VM16V Then
            VinMax = 16
        Else
            VinMax = 24
        End If
        'Recommended and selected sense network value based on input sense type:
        If CStr(cboInputSenseType.SelectedItem) = "PI Sense" Then
            ' Only the PI Sense item takes this branch. Every other selection, Disabled/Estimate and
            ' no selection included, uses the amplifier formulas. With SSNR1 = 1 this gives 1.5 + 330 × 1 /
            ' 1000 = 1.83.
            VinMaxDigitized = RIN + C1 * SSNR1 / 1000
            txtVinMaxDigitized.Text = Format(VinMaxDigitized, "0.00")
            ' VinSenseGain from VinMaxDigitized (P24)
            VinSenseGain = Math.Round(2.3438 * (SSNR1 + 1.38) / 85000 * VSOH * (2 ^ 14))
            ' With SSNR1 = 1 the gain above is 2.3438 × 2.38 / 85000 × 24 × 16384 ≈ 25.8, shown as
            ' 26. Math.Round rounds exact halves to even.
            txtVinSenseGain.Text = Format(VinSenseGain, "0")
            If chkUseRp.Checked = True Then
                'IinMaxDigitized (SSNRx) (N34, P41, O60)
                Dim IinMaxDigitized = (54 * (2 * SSNR1 + SSNRp)) / (SSNRp * Rshunt)
                ' SSNRp has a minimum of 0.001 and Rshunt a minimum of 0.1, so neither divisor can
                ' be zero. The defaults of 1, 1 and 1 give 54 × 3 / 1 = 162 and a gain of about
                ' 1440.
                txtIinMaxDigitized.Text = Format(IinMaxDigitized, "0")
                'IinSenseGain (SSNRx) (N37, P44, O63)
                IinSenseGain = Math.Round((2 ^ 12) * (2.3438 / (Rshunt * 20)) * ((2 * SSNR1 + SSNRp) / SSNRp))
                txtIinSenseGain.Text = Format(IinSenseGain, "0")
            Else
                'IinMaxDigitized (Rp = n/a) (N34, P41, O60)
                Dim IinMaxDigitized = 54 / (Rshunt)
                ' Rshunt = 1 gives 54.00 and a gain of 4096 × 2.3438 / 20 ≈ 480. At the 0.1
                ' minimum the gain is 4800 and gets flagged.
                txtIinMaxDigitized.Text = Format(IinMaxDigitized, "0.00")
                'IinSenseGain (Rp = n/a) (N37, P44, O63)
                IinSenseGain = Math.Round((2 ^ 12) * (2.3438) / (Rshunt * 20))
                txtIinSenseGain.Text = Format(IinSenseGain, "0")

            End If

        Else  'Input Sense Type = Current Sense Amplifier
            '  VinMaxDigitized (IAMP*SSNR21) (P28, O36)  (VinMax = 16V)
            VinMaxDigitized = CSng(1.2 * (SSNR1 + SSNR2) / SSNR2)
            ' The defaults R1 = R2 = 1 give 1.2 × 2 / 1 = 2.40 and a gain of 77.
            txtVinMaxDigitized.Text = Format(VinMaxDigitized, "0.00")
            'VinSenseGain from VinMaxDigitized (P31, O39)
            VinSenseGain = Math.Round(VinMaxDigitized * 32.06262230919765)
            txtVinSenseGain.Text = Format(VinSenseGain, "0")
            ' IinMaxDigitized (RAMPp) (P37, O43)
            Dim IinMaxDigitized As Single = 1200 / (nudCurrentSenseAmpGain.Value * Rshunt)
            ' The amp gain minimum of 1 and the Rshunt minimum of 0.1 keep the divisor non-zero.
            ' The defaults 25 and 1 give 48.00 and a gain of 384.
            txtIinMaxDigitized.Text = Format(IinMaxDigitized, "0.00")
            ' IinSenseGain (RAMPp) (N43, P46, O43) 
            IinSenseGain = Math.Round(IinMaxDigitized * 8)
            txtIinSenseGain.Text = Format(IinSenseGain, "0")
        End If

        ' Gains above 4095 are flagged through ErrorProvider1, which btnCopy_Click reads.
        If VinSenseGain > 4095 Then
            SetError(txtVinSenseGain, "Vin sense gain must be less than 4095")
            btnCopy.Enabled = False
        Else
            SetError(txtVinSenseGain, "")
            btnCopy.Enabled = True
        End If
        If IinSenseGain > 4095 Then
            SetError(txtIinSenseGain, "Iin sense gain must be less than 4095")
            btnCopy.Enabled = False
        Else
            SetError(txtIinSenseGain, "")
            btnCopy.Enabled = VinSenseGain <= 4095
        End If
    End Sub

    'If the selected index of the Vin Max type was changed then update the Calculated Values and Selected Sense Networks values.
    Private Sub cboVinMax_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVinMax.SelectedIndexChanged
        ' Not gated by FormLoaded, so it also runs when Load sets the default Vin Max. The gains
        ' are not recomputed here.
        Action_11_2()
    End Sub

    'Inputs:
    '  VinMax
    'Output:
    '  SSNR1
    '  SSNR2
    '  IinMaxDigitized
    '  VinMaxDigitized
    '  IinSenseGain
    '  VinSenseGain
    Private Sub Action_11_2()
        If CStr(cboInputSenseType.SelectedItem) = "PI Sense" Then
            ' SSNR1 (N6->C6, R22->D22, R37->E37) VinMax = 8,16,or 24 (N5, P10, O20)
            If cboVinMax.SelectedIndex = 0 Then       ' SSNR1 = 45K for VinMax = 8
                ' In PI Sense, R2 is recommended equal to R1.
                txtRecR1.Text = 45
                txtRecR2.Text = 45
            ElseIf cboVinMax.SelectedIndex = 1 Then      ' SSNR1 = 47K for VinMax = 16
                txtRecR1.Text = 47
                txtRecR2.Text = 47
            Else      ' SSNR1 = 66K for VinMax >=24
                txtRecR1.Text = 66
                txtRecR2.Text = 66
            End If
            ' SSNR2 (C7->C7, C23->D23, C24->E38)  (N21. P26, O34)
            lblRSNC1Unit.Text = "pF"
            txtRecC1.Text = 100
            ' RSNRp (C8->C8, R24->D24, R39->E39) (N21, P26, O34) *
            Dim Rshunt As Single = nudRshunt.Value

            ' A recommended Rp exists only when IinMax × Rshunt in mΩ exceeds 54, which also
            ' keeps the divisor below positive. Example: 60 A with 1 mΩ gives 60, and with R1 =
            ' 47 kΩ, Rp = 2 × 47000 × 54 / (60 − 54) = 846000 Ω, shown as 846.
            If nudIinMax.Value * Rshunt / 54 > 1 Then
                ' The text holds kΩ and is converted implicitly from the string.
                Dim R1 As Single = txtRecR1.Text * 1000
                Dim RSNRpMin As Single = 2 * R1 * 54 / (nudIinMax.Value * Rshunt - 54)
                txtRSNRp.Text = Format(RSNRpMin / 1000, "0")
            Else
                txtRSNRp.Text = "N/A"
            End If

        Else
            '	SSNR1	SSNR2	C1	Rin=1.5K
            '	8	5.36	1	10	1500
            '	16	13	1	10	1500
            '	24	19.1	1	10	1500

            If cboVinMax.SelectedIndex = 0 Then
                txtRecR1.Text = 5.36
                txtRecR2.Text = 1
            ElseIf cboVinMax.SelectedIndex = 1 Then
                txtRecR1.Text = 13
                txtRecR2.Text = 1
            Else
                txtRecR1.Text = 19.1
                txtRecR2.Text = 1
            End If
            ' The C1 unit label is shared, so each branch sets it: pF for PI Sense, nF otherwise.
            lblRSNC1Unit.Text = "nF"
            txtRecC1.Text = "10"
        End If
    End Sub

    '-------- Events caused when input parameters are changed -------------
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSSNR1.ValueChanged, nudSSNR2.ValueChanged, nudSSNRp.ValueChanged, nudIinMax.ValueChanged, nudRshunt.ValueChanged, nudCurrentSenseAmpGain.ValueChanged
        ' Skipped until Load completes, so values set before then trigger no recalculation.
        If FormLoaded Then
            Action_11_2()
            Action_11_3()
        End If
    End Sub

    ' -fix the format on changes
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSSNR1.Leave, nudSSNR2.Leave, nudSSNRp.Leave, nudIinMax.Leave, nudRshunt.Leave, nudCurrentSenseAmpGain.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' Item 1 is the edit box of the NumericUpDown. If it was left empty, the current Value is
        ' written back, using "0.000" for three decimal places.
        If nud.Controls.Item(1).Text = "" Then
            nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If

    End Sub

    'copies Sense Network Component and calculated value to to the respective input settings category of the selected device
    ' Sense Network Components:
    '   SSNR1
    '   SSNR2
    ' Calculated values:
    '   IinSenseGain
    '   VinSenseGain


    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Both error texts are read here, so a gain over 4095 blocks the copy whatever state
        ' btnCopy.Enabled was left in.
        If ErrorProvider1.GetError(txtVinSenseGain).Length > 0 OrElse ErrorProvider1.GetError(txtIinSenseGain).Length > 0 Then Exit Sub
        Dim PartNumber As String = ""
        If SelectedDeviceIndex <> -1 Then
            PartNumber = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
        End If
        Select Case cboInputSenseType.SelectedItem.ToString
            Case "Disabled/Estimate"
                Select Case PartNumber
                    Case "XDPE14283A", "XDPE18287A"
                        frmMain.frmSequoiaInputSettings.cboIinSource.SelectedIndex = 0
                    Case Else
                        frmMain.frmSequoiaInputSettings.cboIinSource.SelectedIndex = 0
                End Select


                ' The selected R1 and R2 are copied, not the recommended ones. Assigning a Value
                ' outside the target control's Minimum or Maximum throws
                ' ArgumentOutOfRangeException.
                frmMain.frmSequoiaInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSequoiaInputSettings.nudVinSenseR2.Value = nudSSNR2.Value
                ' In Disabled/Estimate this gain comes from the amplifier formulas in Action_11_3.
                frmMain.frmSequoiaInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)
            Case "PI Sense"
                Select Case PartNumber
                    ' XDPE18287A needs no case here because RefreshForm never offers it PI Sense.
                    Case "XDPE14283A"
                        frmMain.frmSequoiaInputSettings.cboIinSource.SelectedIndex = 0
                    Case Else
                        frmMain.frmSequoiaInputSettings.cboIinSource.SelectedIndex = 3
                End Select

                frmMain.frmSequoiaInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSequoiaInputSettings.nudVinSenseR2.Value = nudSSNR2.Value
                frmMain.frmSequoiaInputSettings.nudPiVinSenseGain.Value = CSng(txtVinSenseGain.Text)
                frmMain.frmSequoiaInputSettings.nudPiIinSenseGain.Value = CSng(txtIinSenseGain.Text)
            Case "Current Sense Amplifier"
                Select Case PartNumber
                    Case "XDPE14283A", "XDPE18287A"
                        frmMain.frmSequoiaInputSettings.cboIinSource.SelectedIndex = 1
                    Case Else
                        frmMain.frmSequoiaInputSettings.cboIinSource.SelectedIndex = 1
                End Select
                frmMain.frmSequoiaInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSequoiaInputSettings.nudVinSenseR2.Value = nudSSNR2.Value
                frmMain.frmSequoiaInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)
                frmMain.frmSequoiaInputSettings.nudIinSenseGain.Value = CSng(txtIinSenseGain.Text)

        End Select
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SequoiaHelpDocuments.InputSenseDesignTool)
    End Sub


End Class
