' A calculator form that turns input-sense circuit values into Vin and Iin sense gains and
' recommended resistor and capacitor values, then copies the results into the input-settings form
' of the main window. Action_11_2 fills in the recommended parts and Action_11_3 computes the
' gains. Both run whenever the sense type or a numeric input changes, but only once FormLoaded is
' True. A changed range reruns only Action_11_2. The gain limits are recorded on ErrorProvider1,
' which both enables btnCopy and is checked again in btnCopy_Click. RefreshForm rebuilds the
' sense-type list whenever the main form raises PropertyChanged or this form is shown again.
Option Explicit On
Imports System.Windows.Forms
Imports TahoeGUI.SierraBHelpDocumentsModule
Public Class SierraBInputSenseDesignTool

    Dim ISTDisabledEstimate As Integer = 0
    Dim ISTPISense As Integer = 1
    Dim ISTCurrentSenseAmplifier As Integer = 2

    ''' <summary>
    ''' These are positions in cboVinMax. Action_11_2 picks its recommended values by the same
    ''' positions, 0, 1 and 2, as literals.
    ''' </summary>
    Dim VM8V As Integer = 0
    Dim VM16V As Integer = 1
    Dim VM24V As Integer = 2

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Stays False until the end of Load. While it is False, the selection change fired by
    ''' RefreshForm and the value changes made during Load run no calculations and leave the picture
    ''' and panels as designed.
    ''' </summary>
    Dim FormLoaded As Boolean = False


    ''' <summary>
    ''' Every PropertyChanged raised by the main form rebuilds the sense-type list, so the user's
    ''' type selection is reset to the first item.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private Sub RegisterUpdate_Event() Handles RegisterUpdate.PropertyChanged
        RefreshForm()
    End Sub
    Private Sub DesignTool_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub
    Private Sub SierraBInputSenseDesignTool_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both providers are padded over the controls of ErrorProvider1's container, so warning
        ' icons sit in the same middle-right spot as error icons.
        SetIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        SetIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        ' Runs before the range is set and before the type list is rebuilt, so the gain fields and
        ' the Copy state are filled once before the user edits anything.
        Action_11_3()

        ' Setting the index fires cboVinMax_SelectedIndexChanged, which has no FormLoaded guard,
        ' so the recommended values are filled here as well.
        cboVinMax.SelectedIndex = VM16V
        RefreshForm()
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' The XDPE12283B part gets no "PI Sense" entry, so an item's position differs by part. That is
    ''' why the handlers and btnCopy_Click compare item text, not index. Setting SelectedIndex to 0
    ''' raises SelectedIndexChanged, which reruns both calculations once FormLoaded is True.
    ''' </summary>
    Private Sub RefreshForm()
        cboInputSenseType.Items.Clear()


        'Now load the correct list
        If GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber = "XDPE12283B" Then
            cboInputSenseType.Items.Add("Disabled/Estimate")
            cboInputSenseType.Items.Add("Current Sense Amplifier")
        Else
            cboInputSenseType.Items.Add("Disabled/Estimate")
            cboInputSenseType.Items.Add("PI Sense")
            cboInputSenseType.Items.Add("Current Sense Amplifier")
        End If

        cboInputSenseType.SelectedIndex = 0

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Only Windows shutdown, an application exit call or the owner closing lets the close go
    ''' ahead; any other reason is cancelled. Hide runs in every case, so a user-closed form keeps
    ''' its instance and inputs for the next Show.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True 'This prevents the user from closing the window
        End If
        MyBase.OnFormClosing(e) 'Still call the default handler so that WM_CLOSE still works for programmatic closing
        Me.Hide() 'Instead, we just hide the window as desired
    End Sub
    'Formatting of Error Provider - put icon to middle right of parent control
    Private Sub SetIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        For Each control As Control In controls
            Provider.SetIconPadding(control, 5)
            Provider.SetIconAlignment(control, ErrorIconAlignment.MiddleRight)
            SetIconPadding(Provider, control.Controls)
        Next
    End Sub
    'Error Provider Erors List collection
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, errors As List(Of String))
        For Each control As Control In controls
            Dim err As String = provider.GetError(control)
            If err.Length > 0 Then
                errors.Add(err)
            End If
            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub
    'Get error
    Private Function GetError(sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function
    'Set error
    Private Sub SetError(sender As Object, errorString As String)
        ErrorProvider1.SetError(sender, errorString)
    End Sub
    'Set Warning
    Private Sub SetWarning(sender As Object, warningString As String)
        WarningProvider.SetError(sender, warningString)
    End Sub
    ''' <summary>
    ''' Any text other than the two named types, including "Disabled/Estimate", hides every input
    ''' panel. The recommended values are recomputed before the gains.
    ''' </summary>
    Private Sub cboInputSenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInputSenseType.SelectedIndexChanged
        If FormLoaded Then
            If cboInputSenseType.SelectedItem.ToString = "PI Sense" Then
                picInputSenseType.Image = My.Resources.Resources.InputSensePISense
                pnlPiSense1.Visible = True
                pnlPiSense2.Visible = True
                pnlAmpGain.Visible = False
                pnlIin1.Visible = True
                pnlIin2.Visible = True
            ElseIf cboInputSenseType.SelectedItem.ToString = "Current Sense Amplifier" Then
                picInputSenseType.Image = My.Resources.Resources.InputSenseCurrentSenseAmplifier
                pnlPiSense1.Visible = False
                pnlPiSense2.Visible = False
                pnlAmpGain.Visible = True
                pnlIin1.Visible = True
                pnlIin2.Visible = True
            Else
                picInputSenseType.Image = My.Resources.Resources.InputSenseDisabledEstimate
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
        Dim ADCLSB As Single = 1.5
        Dim Rs As Single = 330
        Dim VinSenseGainDefault As Single = 24
        Dim SSNR1 As Single = nudSSNR1.Value
        Dim SSNR2 As Single = nudSSNR2.Value
        Dim SSNRp As Single = nudSSNRp.Value
        Dim Rshunt As Single = nudRshunt.Value

        Dim VINMaxSelIndex As Integer = cboVinMax.SelectedIndex

        Dim Vin_Sense_Gain, Iin_Sense_Gain As Single
        ' Anything other than "PI Sense", including no selection at all, uses the divider and
        ' amplifier formulas below.
        If CStr(cboInputSenseType.SelectedItem) = "PI Sense" Then
            ' Example: with SSNR1 = 47, 1.5 + 330 × 47 / 1000 gives 17.01. The gain is then
            ' round(2.3438 × 48.38 / 85000 × 24 × 16384) = 525.
            Dim VinMaxDigitized As Single = ADCLSB + Rs * SSNR1 / 1000
            txtVinMaxDigitized.Text = Format(VinMaxDigitized, "0.00")

            Vin_Sense_Gain = Math.Round(2.3438 * (SSNR1 + 1.38) / 85000 * VinSenseGainDefault * (2 ^ 14))
            txtVinSenseGain.Text = Format(Vin_Sense_Gain, "0")

            If chkUseRp.Checked = True Then


                Dim IinMaxDigitized As Single = 54 * (2 * SSNR1 + SSNRp) / (SSNRp * Rshunt)
                txtIinMaxDigitized.Text = Format(IinMaxDigitized, "0")

                Iin_Sense_Gain = Math.Round(2 ^ 12 * (2.3438 / (Rshunt * 20)) * ((2 * SSNR1 + SSNRp) / SSNRp))
                txtIinSenseGain.Text = Format(Iin_Sense_Gain, "0")

            Else
                ' Without Rp and with Rshunt = 1, this shows 54.00, and the gain becomes
                ' round(4096 × 2.3438 / 20) = 480.
                Dim IinMaxDigitized As Single = 54 / Rshunt
                txtIinMaxDigitized.Text = Format(IinMaxDigitized, "0.00")

                Iin_Sense_Gain = Math.Round(2 ^ 12 * 2.3438 / (Rshunt * 20))
                txtIinSenseGain.Text = Format(Iin_Sense_Gain, "0")
            End If

        Else
            ' Example: SSNR1 = 13 and SSNR2 = 1 give 1.2 × 14 / 1 = 16.80, so the Vin gain is
            ' round(16.8 × 32) = 538.
            Dim VinMaxDigitized As Single = 1.2 * (SSNR1 + SSNR2) / SSNR2
            txtVinMaxDigitized.Text = Format(VinMaxDigitized, "0.00")

            Vin_Sense_Gain = Math.Round(VinMaxDigitized * 32)
            txtVinSenseGain.Text = Format(Vin_Sense_Gain, "0.00")

            ' Example: an amplifier gain of 50 with Rshunt = 1 gives 1200 / 50 = 24.00, so the Iin
            ' gain is 24 × 8 = 192.
            Dim IinMaxDigitized As Single = 1200 / (nudCurrentSenseAmpGain.Value * Rshunt)
            txtIinMaxDigitized.Text = Format(IinMaxDigitized, "0.00")

            Iin_Sense_Gain = Math.Round(IinMaxDigitized * 8)
            txtIinSenseGain.Text = Format(Iin_Sense_Gain, "0")

        End If

        ' Each gain above 4095 gets an error and disables Copy. The second check re-enables Copy
        ' only if the Vin gain also passed, so Copy is enabled only when both gains are within the
        ' limit.
        If Vin_Sense_Gain > 4095 Then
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
    Private Sub cboVinMax_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVinMax.SelectedIndexChanged
        Action_11_2()
    End Sub
    Private Sub Action_11_2()
        ' The PI Sense recommendations give equal R1 and R2 with C1 in pF. The other types give a
        ' divider with R2 = 1 and C1 in nF.
        If CStr(cboInputSenseType.SelectedItem) = "PI Sense" Then
            If cboVinMax.SelectedIndex = 0 Then
                txtRecR1.Text = 45
                txtRecR2.Text = 45
            ElseIf cboVinMax.SelectedIndex = 1 Then
                txtRecR1.Text = 47
                txtRecR2.Text = 47
            Else
                txtRecR1.Text = 66
                txtRecR2.Text = 66
            End If
            lblRSNC1Unit.Text = "pF"
            txtRecC1.Text = 100


            ' The control holds mΩ, as in the formulas of Action_11_3.
            Dim Rshunt As Single = nudRshunt.Value
            Dim Rp As Single

            ' Rp is computed only when IinMax × Rshunt exceeds 54, which also keeps the
            ' denominator below positive. For example, 50 A on 1 mΩ gives 50 / 54 < 1, so the
            ' field shows N/A.
            If nudIinMax.Value * Rshunt / 54 > 1 Then
                ' Reads back the recommended R1 written just above, scaled by 1000. The result is
                ' divided by 1000 again for display.
                Dim ReqVin As Single = txtRecR1.Text * 1000
                ' Example: 16V (R1 = 47), IinMax 100 A and 1 mΩ give 2 × 47000 × 54 / 46 ≈
                ' 110348 Ω, shown as 110.
                Rp = 2 * ReqVin * 54 / (nudIinMax.Value * Rshunt - 54)
                txtRSNRp.Text = Format(Rp / 1000, "0")
            Else
                txtRSNRp.Text = "N/A"
            End If
        Else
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

            lblRSNC1Unit.Text = "nF"
            txtRecC1.Text = "10"
        End If

    End Sub
    Private Sub nud_ValueChanged(sender As Object, e As EventArgs) Handles nudIinMax.ValueChanged, nudSSNR1.ValueChanged, nudSSNR2.ValueChanged, nudSSNRp.ValueChanged, nudRshunt.ValueChanged, nudCurrentSenseAmpGain.ValueChanged
        If FormLoaded Then
            Action_11_2()
            Action_11_3()
        End If

    End Sub

    ''' <summary>
    ''' When the user empties the text of the inner edit control at index 1, it is refilled from
    ''' Value using DecimalPlaces zeros. For example, with 2 decimal places the pattern is
    ''' "0.".PadRight(4) = "0.00".
    ''' </summary>
    Private Sub nud_Leave(sender As Object, e As EventArgs) Handles nudIinMax.Leave, nudSSNR1.Leave, nudSSNR2.Leave, nudSSNRp.Leave, nudRshunt.Leave, nudCurrentSenseAmpGain.Leave
        Dim nud As NumericUpDown = sender

        If nud.Controls(1).Text = "" Then
            'Force a valid format
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' Copy is rechecked against the errors set by Action_11_3, so the gains can never be
        ' copied while either one is above the limit.
        If ErrorProvider1.GetError(txtVinSenseGain).Length > 0 Then
            Exit Sub
        End If
        If ErrorProvider1.GetError(txtIinSenseGain).Length > 0 Then
            Exit Sub
        End If


        ' Each type chooses a different Iin source index on the input-settings form:
        ' Disabled/Estimate uses 0; PI Sense uses 3, or 0 for XDPE12283B; Current Sense Amplifier
        ' uses 1. Both divider resistors are copied for every type.
        Select Case cboInputSenseType.SelectedItem.ToString
            Case "Disabled/Estimate"
                Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                    Case "XDPE12283B"
                        frmMain.frmSierraBInputSettings.cboIinSource.SelectedIndex = 0
                    Case Else
                        frmMain.frmSierraBInputSettings.cboIinSource.SelectedIndex = 0
                End Select

                frmMain.frmSierraBInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSierraBInputSettings.nudVinSenseR2.Value = nudSSNR2.Value


                ' Only the Vin gain is copied for Disabled/Estimate. CSng parses the "0.00" text
                ' back, so "538.00" becomes 538.
                frmMain.frmSierraBInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)


            Case "PI Sense"
                Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                    Case "XDPE12283B"
                        frmMain.frmSierraBInputSettings.cboIinSource.SelectedIndex = 0
                    Case Else
                        frmMain.frmSierraBInputSettings.cboIinSource.SelectedIndex = 3
                End Select

                frmMain.frmSierraBInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSierraBInputSettings.nudVinSenseR2.Value = nudSSNR2.Value

                ' PI Sense writes to the separate Pi gain controls, not to the plain Vin and Iin
                ' gain fields used by the other types.
                frmMain.frmSierraBInputSettings.nudPiVinSenseGain.Value = CSng(txtVinSenseGain.Text)
                frmMain.frmSierraBInputSettings.nudPiIinSenseGain.Value = CSng(txtIinSenseGain.Text)

            Case "Current Sense Amplifier"
                Select Case GlobalVariables.Board.Group(GlobalVariables.SelectedGroupIndex).Device(GlobalVariables.SelectedDeviceIndex).PartNumber
                    Case "XDPE12283B"
                        frmMain.frmSierraBInputSettings.cboIinSource.SelectedIndex = 1
                    Case Else
                        frmMain.frmSierraBInputSettings.cboIinSource.SelectedIndex = 1
                End Select

                frmMain.frmSierraBInputSettings.nudVinSenseR1.Value = nudSSNR1.Value
                frmMain.frmSierraBInputSettings.nudVinSenseR2.Value = nudSSNR2.Value

                frmMain.frmSierraBInputSettings.nudVinSenseGain.Value = CSng(txtVinSenseGain.Text)
                frmMain.frmSierraBInputSettings.nudIinSenseGain.Value = CSng(txtIinSenseGain.Text)

        End Select


    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.InputSenseDesignTool)
    End Sub
End Class
