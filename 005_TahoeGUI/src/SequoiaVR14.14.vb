' Drives the VR14-specific part of the Sequoia settings form. It turns raw register fields into
' displayed Icc max and Pin max values, keeps the range limits and step sizes that match the
' selected SVID mode, and shows or hides control groups. Index 0 of a loop's SVID support combo is
' treated as VR14 mode, where raw values are multiplied by a scale read from a second register
' field; other indices use a fixed multiplier or the raw value. The Note3 routines store min/max
' limits in form fields that the Pin max loaders compare against, so they run before those checks.
' Change handlers recompute the "actual" totals (base plus add-on) and, once FormLoaded is set,
' put an asterisk on the write button to show unsaved edits.
Imports System.Drawing.Drawing2D
Imports PowerClient.USBClass
Imports TahoeGUI.RegisterModule.Tahoe
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.GlobalClass
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.MiscModule
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

#Region "Pin Max Controls"
    ''' <summary>
    ''' Loads Loop A Icc max from the registers. In VR14 mode (index 0) the raw value is multiplied
    ''' by 2 raised to the scale field. Other modes show the raw value unscaled, and index 1 also
    ''' refreshes the actual Icc max as base plus add-on.
    ''' </summary>
    Private Sub Action_60_14()
        Dim val As Integer
        Dim res As Integer
        Dim iccmax As Integer
        Dim iccmaxScale As Integer
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX)
        iccmaxScale = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_SCALE)
        If (cboLoopASvidSupport.SelectedIndex = 0) Then
            ' res stays 0 unless the scale is 0-3, so an out-of-range scale displays 0. The four
            ' branches give 1, 2, 4 and 8, e.g. raw 100 with scale 2 gives 100 x 4 = 400.
            res = 0
            If (iccmaxScale = 0) Then
                res = 1
            ElseIf (iccmaxScale = 1) Then
                res = 2
            ElseIf (iccmaxScale = 2) Then
                res = 4
            ElseIf (iccmaxScale = 3) Then
                res = 8
            End If
            iccmax = val * res
            SetValue(nudLoopAIccMax, iccmax)
        Else
            SetValue(nudLoopAIccMax, val)
            If (cboLoopASvidSupport.SelectedIndex = 1) Then
                txtLoopAActualIccMax.Text = nudLoopAIccMax.Value + nudLoopAIccMaxAdd.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads Loop A Pin max into the 2Eh text box and flags it when it falls outside the limits
    ''' stored by Note3LoopA. Both branches call Note3LoopA before the comparison, so the check uses
    ''' the limits of the current mode.
    ''' </summary>
    Private Sub Action_60_18()
        Dim val As Integer
        ' get the PIN Max controls
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX)
        ' Starts at 2, so any enable/scale pair not matched below, and the whole non-VR14 branch,
        ' use a multiplier of 2.
        Dim pinResolution As Integer = &H2
        Dim pinmaxEn As Integer
        Dim pinmaxval As Integer
        Dim pinmaxinput As Integer
        Dim errormsg As String
        If (cboLoopASvidSupport.SelectedIndex = 0) Then
            Note3LoopA(True)
            pinmaxEn = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
            pinmaxval = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)
            ' Enable 0 with scale 0 gives 2; enable 1 gives 4, 8, 16 or 32 for scale 0-3. Enable 0
            ' with a nonzero scale matches no branch and keeps 2.
            If (pinmaxEn = &H0 And pinmaxval = &H0) Then
                pinResolution = &H2
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H0) Then
                pinResolution = &H4
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H1) Then
                pinResolution = &H8
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H2) Then
                pinResolution = &H10
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H3) Then
                pinResolution = &H20
            End If
            ' Example: raw 255 at resolution 32 gives 8160, the top of the VR14 range; raw 255 at
            ' the default 2 gives 510, the non-VR14 top.
            pinmaxinput = val * pinResolution
            Me.txtBoxLoopAPwrInMax2Eh.Text = pinmaxinput.ToString
            errormsg = ""
            If ((pinmaxinput >= nLoopAPwrInMinVal) And (pinmaxinput <= nLoopAPwrInMaxVal)) = True Then
                errormsg = ""
            Else
                errormsg = "Value is not in the range of 0-8160"
            End If
            ' An empty message is passed when the value is in range, which replaces any earlier
            ' error text on the box.
            SetError(Me.txtBoxLoopAPwrInMax2Eh, errormsg)
        Else
            Note3LoopA(False)
            ' No scale registers are read in this branch, so pinResolution is still its initial 2.
            pinmaxinput = val * pinResolution
            Me.txtBoxLoopAPwrInMax2Eh.Text = pinmaxinput
            errormsg = ""
            If ((pinmaxinput >= nLoopAPwrInMinVal) And (pinmaxinput <= nLoopAPwrInMaxVal)) = True Then
                errormsg = ""
            Else
                errormsg = "Value is not in the range of 0-510"
            End If
            SetError(Me.txtBoxLoopAPwrInMax2Eh, errormsg)
        End If
    End Sub
#End Region

#Region "Pin Max Controls Group B"
    ''' <summary>
    ''' Loop B counterpart of Action_60_14, using the LP1 fields. With Loop B SVID index 0 the
    ''' result is raw times 2^scale, e.g. raw 100 with scale 3 gives 800. Any other index shows the
    ''' raw value, and index 1 also refreshes the Loop B actual Icc max.
    ''' </summary>
    Private Sub Action_60_1_14()
        Dim val As Integer
        Dim iccmax As Integer
        Dim iccmaxScale As Integer
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX)
        iccmaxScale = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_SCALE)
        If (cboLoopBSvidSupport.SelectedIndex = 0) Then
            Dim res As Integer
            res = 0
            If (iccmaxScale = 0) Then
                res = 1
            ElseIf (iccmaxScale = 1) Then
                res = 2
            ElseIf (iccmaxScale = 2) Then
                res = 4
            ElseIf (iccmaxScale = 3) Then
                res = 8
            End If
            iccmax = val * res
            SetValue(nudLoopBICCMax, iccmax)
        Else
            SetValue(nudLoopBICCMax, val)
            If (cboLoopBSvidSupport.SelectedIndex = 1) Then
                txtLoopBActualIccMax.Text = nudLoopBICCMax.Value + nudLoopBIccMaxAdd.Value
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loop B version of the Pin max load. It uses the same resolution table and range check, but
    ''' writes txtLoopBPinMax, calls Note3LoopB to set the Loop B limits, and branches on the Loop A
    ''' SVID combo.
    ''' </summary>
    Private Sub Action_60_1_18()
        Dim val As Integer
        ' get the PIN Max controls
        val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX)
        Dim pinResolution As Integer = &H2
        Dim pinmaxEn As Integer
        Dim pinmaxval As Integer
        Dim pinmaxinput As Integer
        Dim errormsg As String
        If (cboLoopASvidSupport.SelectedIndex = 0) Then
            Note3LoopB(True)
            pinmaxEn = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE_EN)
            pinmaxval = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_SCALE)
            If (pinmaxEn = &H0 And pinmaxval = &H0) Then
                pinResolution = &H2
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H0) Then
                pinResolution = &H4
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H1) Then
                pinResolution = &H8
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H2) Then
                pinResolution = &H10
            ElseIf (pinmaxEn = &H1 And pinmaxval = &H3) Then
                pinResolution = &H20
            End If
            ' Example: raw 100 with enable 1 and scale 1 gives 100 x 8 = 800.
            pinmaxinput = val * pinResolution
            Me.txtLoopBPinMax.Text = pinmaxinput.ToString
            errormsg = ""
            If ((pinmaxinput >= nLoopBPwrInMinVal) And (pinmaxinput <= nLoopBPwrInMaxVal)) = True Then
                errormsg = ""
            Else
                errormsg = "Value is not in the range of 0-8160"
            End If
            SetError(Me.txtLoopBPinMax, errormsg)
        Else
            Note3LoopB(False)
            pinmaxinput = val * pinResolution
            Me.txtLoopBPinMax.Text = pinmaxinput
            errormsg = ""
            If ((pinmaxinput >= nLoopBPwrInMinVal) And (pinmaxinput <= nLoopBPwrInMaxVal)) = True Then
                errormsg = ""
            Else
                errormsg = "Value is not in the range of 0-510"
            End If
            SetError(Me.txtLoopBPinMax, errormsg)
        End If
    End Sub
#End Region

#Region "VR14 Related to CCM and SVID"
    ''' <summary>
    ''' Actual Icc max is the base plus the add-on, both Decimal values from the NumericUpDowns,
    ''' written as text. It runs on every Loop A Icc max change regardless of SVID mode.
    ''' </summary>
    Private Sub Action_60_15()
        txtLoopAActualIccMax.Text = nudLoopAIccMax.Value + nudLoopAIccMaxAdd.Value
    End Sub
    Private Sub Action_60_1_15()
        txtLoopBActualIccMax.Text = nudLoopBICCMax.Value + nudLoopBIccMaxAdd.Value
    End Sub
    ''' <summary>
    ''' Recomputes the three Psys threshold displays, each as raw setting x factor / 65536,
    ''' formatted to three decimals. The factor is the sense-voltage figure for source index 0 and
    ''' the derived IccInMax otherwise. Any exception, such as empty or non-numeric text in the
    ''' resolution box, is swallowed, and outputs not yet reached keep their old text.
    ''' </summary>
    Private Sub Action_65_4()
        Dim iccInMax As Integer
        Dim senVol As Single
        Try
            ' IccInMax = Psys_Icc_In_Max / 2^ICC_IN_SCALE
            iccInMax = CInt(Convert.ToDouble(nudPsysIccInMax.Value) / Math.Pow(2, Convert.ToInt32(txtBoxIccInMaxResolution.Text)))
            ' An empty sense voltage gives a factor of 0, so SVID-source thresholds then display
            ' 0.000.
            If (txtBoxMaxSenseVoltage.Text = "") Then
                senVol = 0
            Else
                ' Dividing by 0.01 expresses the entered voltage in hundredths, e.g. 0.5 becomes
                ' 50.
                senVol = Convert.ToDecimal(txtBoxMaxSenseVoltage.Text) / 0.01 ' sense voltage
            End If
            Select Case cboPsysSource.SelectedIndex

                Case 0 ' SVID Source
                    ' Example: raw critical 32768 with senVol 50 gives 32768 x 50 / 65536 =
                    ' 25.000.
                    txtPsysCritical.Text = Format(((Convert.ToSingle(nudPsysCritical.Value) * senVol) / &H10000), "0.000")
                    txtPsysWarning1.Text = Format(((Convert.ToSingle(nudPsysWarning1.Value) * senVol) / &H10000), "0.000")
                    txtPsysWarning2.Text = Format(((Convert.ToSingle(nudPsysWarning2.Value) * senVol) / &H10000), "0.000")
                Case Else ' ICCOUT Source
                    ' This branch uses Decimal arithmetic, e.g. raw 16384 with iccInMax 12 gives
                    ' 16384 x 12 / 65536 = 3.000.
                    txtPsysCritical.Text = Format(CType(nudPsysCritical.Value * iccInMax, Decimal) / CType(&H10000, Decimal), "0.000")
                    txtPsysWarning1.Text = Format(CType(nudPsysWarning1.Value * iccInMax, Decimal) / CType(&H10000, Decimal), "0.000")
                    txtPsysWarning2.Text = Format(CType(nudPsysWarning2.Value * iccInMax, Decimal) / CType(&H10000, Decimal), "0.000")
            End Select
        Catch ex As Exception
            ' Do nothing here.. ignore line of code
        End Try
    End Sub
    ''' <summary>
    ''' Actual Loop A Pin max is the 2Eh value plus the add-on, and an empty box counts as 0. Text
    ''' that does not parse as Integer leaves the actual value unchanged.
    ''' </summary>
    Private Sub Action_60_16()
        ' Loop A Pin Max Add Value Action with VR14 checking
        If (txtBoxLoopAPwrInMax2Eh.Text = "") Then
            txtLoopAActualPinMax.Text = nudLoopAPinMaxAdd.Value
        Else
            Dim pinamd As Integer = 0
            If (Integer.TryParse(txtBoxLoopAPwrInMax2Eh.Text, pinamd)) Then
                txtLoopAActualPinMax.Text = Convert.ToInt32(txtBoxLoopAPwrInMax2Eh.Text) + nudLoopAPinMaxAdd.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets Loop B actual Pin max only when both the add-on text and the Pin max text parse as
    ''' Integer; otherwise the previous text stays.
    ''' </summary>
    Private Sub Action_60_1_16()
        ' Loop B Pin Max Add Value Action with VR14 Checking
        Dim pinamd As Integer = 0
        Dim datapin As Integer = 0
        Dim pin1 As Boolean = Integer.TryParse(txtBoxLoopBPinMaxAdd.Text, pinamd)
        Dim pin2 As Boolean = Integer.TryParse(txtLoopBPinMax.Text, datapin)
        If (pin1 And pin2) Then
            txtLoopBActualPinMax.Text = CDbl(txtLoopBPinMax.Text) + Convert.ToInt32(txtBoxLoopBPinMaxAdd.Text)
        End If
    End Sub
    Private Sub Action_60_17()
        ' SVID Support selection
        Dim indexSVIDSupport As Integer
        indexSVIDSupport = cboLoopASvidSupport.SelectedIndex
    End Sub
    ''' <summary>
    ''' Loop B actual Icc max includes the add-on only when the SVID index is 1. Every other index
    ''' shows the base value alone.
    ''' </summary>
    Private Sub Action_60_1_22()
        ' set the Loop B ICC Max Col (current and actual)
        If (cboLoopBSvidSupport.SelectedIndex = 1) Then
            txtLoopBActualIccMax.Text = nudLoopBICCMax.Value + nudLoopBIccMaxAdd.Value
        Else
            txtLoopBActualIccMax.Text = nudLoopBICCMax.Value
        End If
    End Sub
#End Region

#Region "Show/Hide Group"
    ''' <summary>
    ''' Makes every VR14-only Loop A control visible. For the b2 and b3 combos the parent container
    ''' is switched, so anything else in that container is shown or hidden with them.
    ''' </summary>
    Private Sub LoopAShowVR14Group()
        Me.lblLoopAIccMaxResolution.Visible = True
        Me.txtLoopAIccMaxResolution.Visible = True
        Me.lblLoopAIccMaxResolutionUnit.Visible = True
        Me.lblLoopAVoutFullScale.Visible = True
        Me.nudLoopAVoutFullScale.Visible = True
        Me.lblLoopAVoutFullScaleUnit.Visible = True
        Me.lblLoopAPoutResolution.Visible = True
        Me.txtLoopAPoutResolution.Visible = True
        Me.lblLoopAPoutResolutionUnit.Visible = True
        Me.lblLoopAExtendedCapability.Visible = True
        Me.txtLoopAExtendedCapability.Visible = True
        Me.lblLoopAHighPwr.Visible = True
        Me.txtLoopAHighPwr.Visible = True
        Me.lblLoopAExpectedPrecision.Visible = True
        Me.txtLoopAExpectedPrecision.Visible = True
        Me.lblLoopASupportedPowerState.Visible = True
        Me.txtLoopASupportedPowerState.Visible = True
        Me.lblLoopASupportedPhaseShedding.Visible = True
        Me.txtLoopASupportedPhaseShedding.Visible = True
        Me.lblLoopAPhaseSheddingMethod.Visible = True
        Me.txtLoopAPhaseSheddingMethod.Visible = True
        Me.lblLoopAVrenNegEdgeBehavior.Visible = True
        Me.txtLoopAVrenNegEdgeBehavior.Visible = True
        Me.lblLoopAVrenNegEdgeResponse.Visible = True
        Me.txtLoopAVrenNegEdgeResponse.Visible = True
        Me.lblLoopAMaxVidOffset.Visible = True
        Me.nudLoopAMaxVidOffset.Visible = True
        Me.lblLoopAMaxVidOffsetUnit.Visible = True
        Me.lblLoopAPinMaxResolution.Visible = True
        Me.txtLoopAPinMaxResolution.Visible = True
        Me.lblLoopAPinMaxResolutionUnit.Visible = True
        Me.lblLoopAb2.Visible = True
        Me.cboLoopAb2.Parent.Visible = True
        Me.lblLoopAb3.Visible = True
        Me.cboLoopAb3.Parent.Visible = True
    End Sub
    ''' <summary>
    ''' Exact mirror of LoopAShowVR14Group; when a VR14 control is added, keep both lists in step.
    ''' </summary>
    Private Sub LoopAHideVR14Group()
        Me.lblLoopAIccMaxResolution.Visible = False
        Me.txtLoopAIccMaxResolution.Visible = False
        Me.lblLoopAIccMaxResolutionUnit.Visible = False
        Me.lblLoopAVoutFullScale.Visible = False
        Me.nudLoopAVoutFullScale.Visible = False
        Me.lblLoopAVoutFullScaleUnit.Visible = False
        Me.lblLoopAPoutResolution.Visible = False
        Me.txtLoopAPoutResolution.Visible = False
        Me.lblLoopAPoutResolutionUnit.Visible = False
        Me.lblLoopAExtendedCapability.Visible = False
        Me.txtLoopAExtendedCapability.Visible = False
        Me.lblLoopAHighPwr.Visible = False
        Me.txtLoopAHighPwr.Visible = False
        Me.lblLoopAExpectedPrecision.Visible = False
        Me.txtLoopAExpectedPrecision.Visible = False
        Me.lblLoopASupportedPowerState.Visible = False
        Me.txtLoopASupportedPowerState.Visible = False
        Me.lblLoopASupportedPhaseShedding.Visible = False
        Me.txtLoopASupportedPhaseShedding.Visible = False
        Me.lblLoopAPhaseSheddingMethod.Visible = False
        Me.txtLoopAPhaseSheddingMethod.Visible = False
        Me.lblLoopAVrenNegEdgeBehavior.Visible = False
        Me.txtLoopAVrenNegEdgeBehavior.Visible = False
        Me.lblLoopAVrenNegEdgeResponse.Visible = False
        Me.txtLoopAVrenNegEdgeResponse.Visible = False
        Me.lblLoopAMaxVidOffset.Visible = False
        Me.nudLoopAMaxVidOffset.Visible = False
        Me.lblLoopAMaxVidOffsetUnit.Visible = False
        Me.lblLoopAPinMaxResolution.Visible = False
        Me.txtLoopAPinMaxResolution.Visible = False
        Me.lblLoopAPinMaxResolutionUnit.Visible = False
        Me.lblLoopAb2.Visible = False
        Me.cboLoopAb2.Parent.Visible = False
        Me.lblLoopAb3.Visible = False
        Me.cboLoopAb3.Parent.Visible = False
    End Sub
    ''' <summary>
    ''' The VR13HC controls sit in one group box, so a single Visible switch covers them all.
    ''' </summary>
    Private Sub LoopAShowVR13HCGroup()
        Me.grpLoopAVR13HC.Visible = True
    End Sub
    Private Sub LoopAHideVR13HCGroup()
        Me.grpLoopAVR13HC.Visible = False
    End Sub
    ''' <summary>
    ''' The IMVP9 group shares the b2 label and combo container with the VR14 group. Whichever of
    ''' these show/hide routines runs last decides whether b2 is visible.
    ''' </summary>
    Private Sub LoopAShowIMVP9Group()
        Me.lblLoopAb2.Visible = True
        Me.cboLoopAb2.Parent.Visible = True
    End Sub
    Private Sub LoopAHideIMVP9Group()
        Me.lblLoopAb2.Visible = False
        Me.cboLoopAb2.Parent.Visible = False
    End Sub
    ''' <summary>
    ''' Loop B copy of LoopAShowVR14Group, switching the same set of controls under their LoopB
    ''' names.
    ''' </summary>
    Private Sub LoopBShowVR14Group()
        Me.lblLoopBIccMaxResolution.Visible = True
        Me.txtLoopBIccMaxResolution.Visible = True
        Me.lblLoopBIccMaxResolutionUnit.Visible = True
        Me.lblLoopBVoutFullScale.Visible = True
        Me.nudLoopBVoutFullScale.Visible = True
        Me.lblLoopBVoutFullScaleUnit.Visible = True
        Me.lblLoopBPoutResolution.Visible = True
        Me.txtLoopBPoutResolution.Visible = True
        Me.lblLoopBPoutResolutionUnit.Visible = True
        Me.lblLoopBExtendedCapability.Visible = True
        Me.txtLoopBExtendedCapability.Visible = True
        Me.lblLoopBHighPwr.Visible = True
        Me.txtLoopBHighPwr.Visible = True
        Me.lblLoopBExpectedPrecision.Visible = True
        Me.txtLoopBExpectedPrecision.Visible = True
        Me.lblLoopBSupportedPowerState.Visible = True
        Me.txtLoopBSupportedPowerState.Visible = True
        Me.lblLoopBSupportedPhaseShedding.Visible = True
        Me.txtLoopBSupportedPhaseShedding.Visible = True
        Me.lblLoopBPhaseSheddingMethod.Visible = True
        Me.txtLoopBPhaseSheddingMethod.Visible = True
        Me.lblLoopBVrenNegEdgeBehavior.Visible = True
        Me.txtLoopBVrenNegEdgeBehavior.Visible = True
        Me.lblLoopBVrenNegEdgeResponse.Visible = True
        Me.txtLoopBVrenNegEdgeResponse.Visible = True
        Me.lblLoopBMaxVidOffset.Visible = True
        Me.nudLoopBMaxVidOffset.Visible = True
        Me.lblLoopBMaxVidOffsetUnit.Visible = True
        Me.lblLoopBPinMaxResolution.Visible = True
        Me.txtLoopBPinMaxResolution.Visible = True
        Me.lblLoopBPinMaxResolutionUnit.Visible = True
        Me.lblLoopBb2.Visible = True
        Me.cboLoopBb2.Parent.Visible = True
        Me.lblLoopBb3.Visible = True
        Me.cboLoopBb3.Parent.Visible = True
    End Sub
    ''' <summary>
    ''' Mirror of LoopBShowVR14Group; it must hide the same controls that routine shows.
    ''' </summary>
    Private Sub LoopBHideVR14Group()
        Me.lblLoopBIccMaxResolution.Visible = False
        Me.txtLoopBIccMaxResolution.Visible = False
        Me.lblLoopBIccMaxResolutionUnit.Visible = False
        Me.lblLoopBVoutFullScale.Visible = False
        Me.nudLoopBVoutFullScale.Visible = False
        Me.lblLoopBVoutFullScaleUnit.Visible = False
        Me.lblLoopBPoutResolution.Visible = False
        Me.txtLoopBPoutResolution.Visible = False
        Me.lblLoopBPoutResolutionUnit.Visible = False
        Me.lblLoopBExtendedCapability.Visible = False
        Me.txtLoopBExtendedCapability.Visible = False
        Me.lblLoopBHighPwr.Visible = False
        Me.txtLoopBHighPwr.Visible = False
        Me.lblLoopBExpectedPrecision.Visible = False
        Me.txtLoopBExpectedPrecision.Visible = False
        Me.lblLoopBSupportedPowerState.Visible = False
        Me.txtLoopBSupportedPowerState.Visible = False
        Me.lblLoopBSupportedPhaseShedding.Visible = False
        Me.txtLoopBSupportedPhaseShedding.Visible = False
        Me.lblLoopBPhaseSheddingMethod.Visible = False
        Me.txtLoopBPhaseSheddingMethod.Visible = False
        Me.lblLoopBVrenNegEdgeBehavior.Visible = False
        Me.txtLoopBVrenNegEdgeBehavior.Visible = False
        Me.lblLoopBVrenNegEdgeResponse.Visible = False
        Me.txtLoopBVrenNegEdgeResponse.Visible = False
        Me.lblLoopBMaxVidOffset.Visible = False
        Me.nudLoopBMaxVidOffset.Visible = False
        Me.lblLoopBMaxVidOffsetUnit.Visible = False
        Me.lblLoopBPinMaxResolution.Visible = False
        Me.txtLoopBPinMaxResolution.Visible = False
        Me.lblLoopBPinMaxResolutionUnit.Visible = False
        Me.lblLoopBb2.Visible = False
        Me.cboLoopBb2.Parent.Visible = False
        Me.lblLoopBb3.Visible = False
        Me.cboLoopBb3.Parent.Visible = False
    End Sub
    ''' <summary>
    ''' A single group box holds all Loop B VR13HC controls.
    ''' </summary>
    Private Sub LoopBShowVR13HCGroup()
        Me.grpLoopBVR13HC.Visible = True
    End Sub
    Private Sub LoopBHideVR13HCGroup()
        Me.grpLoopBVR13HC.Visible = False
    End Sub
    ''' <summary>
    ''' Shares lblLoopBb2 and the container of cboLoopBb2 with the Loop B VR14 group, so the order
    ''' of calls between these routines decides b2's visibility.
    ''' </summary>
    Private Sub LoopBShowIMVP9Group()
        Me.lblLoopBb2.Visible = True
        Me.cboLoopBb2.Parent.Visible = True
    End Sub
    Private Sub LoopBHideIMVP9Group()
        Me.lblLoopBb2.Visible = False
        Me.cboLoopBb2.Parent.Visible = False
    End Sub
#End Region

#Region "Update Write Button Text"
    ''' <summary>
    ''' The asterisk marks unsaved edits. Gating on FormLoaded stops values pushed in during form
    ''' load from marking the form as changed.
    ''' </summary>
    Private Sub UpdateWriteButtonText()
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub
#End Region

#Region "Update Loop A PwrInMax (2Eh) Resolution"
    ''' <summary>
    ''' Picks the Loop A Pin max resolution from the 2Eh value. Each bound is 255 times its
    ''' resolution (510 = 255 x 2, up to 8160 = 255 x 32), so the chosen step is the smallest that
    ''' can reach the value. Values above 8160 leave the text as it was, and negative values fall
    ''' into the first tier.
    ''' </summary>
    Private Sub UpdateLoopAPwrInMaxResolution(Optional ByVal modeVR14 As Boolean = False)
        ' RULE 3 VR14 Mode
        ' PwrInMax Values - Pin Max	Pin Max Resolution
        ' ==================================================
        ' 0 - 510 	        2
        ' >510 - 1020	    4
        ' >1020 - 2040	    8
        ' >2040 - 4080	    16
        ' >4080 - 8160	    32
        If modeVR14 = True Then
            Dim cogede As Integer = 0
            If (Me.txtBoxLoopAPwrInMax2Eh.Text = "") Then
                cogede = 0
            Else
                ' Convert.ToInt32 throws on non-numeric text; the TextChanged handler calls this
                ' only after Integer.TryParse has succeeded.
                cogede = Convert.ToInt32(Me.txtBoxLoopAPwrInMax2Eh.Text)
            End If
            ' Example: 600 is above 510 and at most 1020, so the resolution shown is 4.
            If (cogede <= 510) Then
                Me.txtLoopAPinMaxResolution.Text = "2"
            ElseIf (cogede <= 1020) Then
                Me.txtLoopAPinMaxResolution.Text = "4"
            ElseIf (cogede <= 2040) Then
                Me.txtLoopAPinMaxResolution.Text = "8"
            ElseIf (cogede <= 4080) Then
                Me.txtLoopAPinMaxResolution.Text = "16"
            ElseIf (cogede <= 8160) Then
                Me.txtLoopAPinMaxResolution.Text = "32"
            End If
        Else
            ' RULE 3 Non-VR14 Mode (default to 2)
            Me.txtLoopAPinMaxResolution.Text = "2"
        End If
    End Sub
#End Region


#Region "RULE 3 'Loop A PwrInMax (2Eh)"
    ''' <summary>
    ''' Stores the Loop A Pin max limits in nLoopAPwrInMinVal and nLoopAPwrInMaxVal, which
    ''' Action_60_18 compares against. VR14 mode allows 0-8160 and other modes 0-510.
    ''' </summary>
    Private Sub Note3LoopA(Optional ByVal modeVR14 As Boolean = False)
        ' RULE 3
        ' VR 13 IMVP6/VR12/IMVP7/VR12.5 value = 2 x Power_In_Max raw register (Reg 2Eh[6:0]) value 
        ' VR 14 IMVP8 value = 2^Pin_Max_Scale_En (Reg 7Bh[15]) x 2^Pin_Max_Scale (Reg 7Bh[11:10]) x Pin_Max raw register (Reg 07Bh[7:0]) 

        If modeVR14 = True Then
            nLoopAPwrInMinVal = 0
            nLoopAPwrInMaxVal = 8160
        Else
            nLoopAPwrInMinVal = 0
            nLoopAPwrInMaxVal = 510
        End If
    End Sub
#End Region

#Region "RULE 4 'PCore A Icc_Max (10h)"
    ''' <summary>
    ''' Lowering Maximum below the current Value makes the NumericUpDown clamp its Value. That
    ''' raises ValueChanged and so runs nudLoopAIccMax_ValueChanged.
    ''' </summary>
    Private Sub Note4LoopA(Optional ByVal modeVR14 As Boolean = False)
        ' RULE 4
        ' VR 13 IMVP6/VR12/IMVP7/VR12.5 value = (Icc_Max raw register (Reg 10h[7:0]) x 1A) 
        ' VR 14 IMVP8 value = Icc_Max raw register (Reg 60h[8:0]) x 2^LP0_ICC_MAX_SCALE (Reg 60h[14:13]) x 1A

        ' Limits
        ' =========================================
        ' VR 13 - Limit = 0 - 255 A
        ' VR 14 - Limit = 0 - 1020 A
        If modeVR14 = True Then
            nudLoopAIccMax.Minimum = 0
            nudLoopAIccMax.Maximum = 1020
        Else
            nudLoopAIccMax.Minimum = 0
            nudLoopAIccMax.Maximum = 255
        End If

    End Sub
#End Region

#Region "RULE 5 'PCore A Icc_Max (10h)"
    ''' <summary>
    ''' In VR14 mode, sets the Loop A Icc max step and displayed resolution from the current value.
    ''' The tiers follow 255 x 2^n (255, 510, 1020, 2040), matching the 1/2/4/8 multipliers in
    ''' Action_60_14; e.g. 300 gives step 2. Values above 2040 leave both unchanged.
    ''' </summary>
    Private Sub Note5LoopA(Optional ByVal modeVR14 As Boolean = False)
        ' RULE 5
        ' VR 13 IMVP6/VR12/IMVP7/VR12.5 value = Step size 1A, (display IA) 
        ' VR 14 IMVP8 value = value = Icc_Max raw register (Reg 60h[8:0]) x 2^LP0_ICC_MAX_SCALE (Reg 60h[14:13]) x 1A
        ' Step size in Amp.

        If modeVR14 = True Then
            Dim vrIccMax As Integer = 1

            If Me.nudLoopAIccMax.Value <= 255 Then ' <= 255
                vrIccMax = 1
                Me.txtLoopAIccMaxResolution.Text = vrIccMax
                Me.nudLoopAIccMax.Increment = vrIccMax
            ElseIf Me.nudLoopAIccMax.Value <= 510 Then ' > 255 - <= 510
                vrIccMax = 2
                Me.txtLoopAIccMaxResolution.Text = vrIccMax
                Me.nudLoopAIccMax.Increment = vrIccMax
            ElseIf Me.nudLoopAIccMax.Value <= 1020 Then ' > 510 - <= 1020
                vrIccMax = 4
                Me.txtLoopAIccMaxResolution.Text = vrIccMax
                Me.nudLoopAIccMax.Increment = vrIccMax
            ElseIf Me.nudLoopAIccMax.Value <= 2040 Then ' > 1020 - <= 2040
                vrIccMax = 8
                Me.txtLoopAIccMaxResolution.Text = vrIccMax
                Me.nudLoopAIccMax.Increment = vrIccMax
            End If
        Else ' Default to 1 (if non-vr14 mode)
            Dim vrIccMax As Integer = 1
            Me.txtLoopAIccMaxResolution.Text = vrIccMax
            Me.nudLoopAIccMax.Increment = vrIccMax
        End If
    End Sub
#End Region


#Region "RULE 3 Loop B PwrInMax (2Eh)"
    ''' <summary>
    ''' Loop B counterpart of Note3LoopA, storing the limits that Action_60_1_18 checks against.
    ''' </summary>
    Private Sub Note3LoopB(Optional ByVal modeVR14 As Boolean = False)
        ' RULE 3
        ' VR 13 IMVP6/VR12/IMVP7/VR12.5 value = 2 x Power_In_Max raw register (Reg 2Eh[6:0]) value 
        ' VR 14 IMVP8 value = 2^Pin_Max_Scale_En (Reg 7Bh[15]) x 2^Pin_Max_Scale (Reg 7Bh[11:10]) x Pin_Max raw register (Reg 07Bh[7:0]) 

        If modeVR14 = True Then
            nLoopBPwrInMinVal = 0
            nLoopBPwrInMaxVal = 8160
        Else
            nLoopBPwrInMinVal = 0
            nLoopBPwrInMaxVal = 510
        End If
    End Sub
#End Region

#Region "RULE 4 'PCore Icc_Max (10h)"
    ''' <summary>
    ''' Same limits for the Loop B Icc max control; a lower Maximum clamps the current value and
    ''' raises its ValueChanged.
    ''' </summary>
    Private Sub Note4LoopB(Optional ByVal modeVR14 As Boolean = False)
        ' RULE 4
        ' VR 13 IMVP6/VR12/IMVP7/VR12.5 value = (Icc_Max raw register (Reg 10h[7:0]) x 1A) 
        ' VR 14 IMVP8 value = Icc_Max raw register (Reg 60h[8:0]) x 2^LP0_ICC_MAX_SCALE (Reg 60h[14:13]) x 1A

        ' Limits
        ' =========================================
        ' VR 13 - Limit = 0 - 255 A
        ' VR 14 - Limit = 0 - 1020 A

        If modeVR14 = True Then
            nudLoopBICCMax.Minimum = 0
            nudLoopBICCMax.Maximum = 1020
        Else
            nudLoopBICCMax.Minimum = 0
            nudLoopBICCMax.Maximum = 255
        End If

    End Sub
#End Region

#Region "RULE 5 'PCore Icc_Max (10h)"
    ''' <summary>
    ''' Loop B step and resolution tiers, the same as Note5LoopA; e.g. 600 A falls in the 510-1020
    ''' tier and gets step 4.
    ''' </summary>
    Private Sub Note5LoopB(Optional ByVal modeVR14 As Boolean = False)
        ' RULE 5
        ' VR 13 IMVP6/VR12/IMVP7/VR12.5 value = Step size 1A, (display IA) 
        ' VR 14 IMVP8 value = value = Icc_Max raw register (Reg 60h[8:0]) x 2^LP0_ICC_MAX_SCALE (Reg 60h[14:13]) x 1A
        ' Step size in Amp.

        If modeVR14 = True Then
            Dim vrIccMax As Integer = 1

            If Me.nudLoopBICCMax.Value <= 255 Then ' <= 255
                vrIccMax = 1
                Me.txtLoopBIccMaxResolution.Text = vrIccMax
                Me.nudLoopBICCMax.Increment = vrIccMax
            ElseIf Me.nudLoopBICCMax.Value <= 510 Then ' > 255 - <= 510
                vrIccMax = 2
                Me.txtLoopBIccMaxResolution.Text = vrIccMax
                Me.nudLoopBICCMax.Increment = vrIccMax
            ElseIf Me.nudLoopBICCMax.Value <= 1020 Then ' > 510 - <= 1020
                vrIccMax = 4
                Me.txtLoopBIccMaxResolution.Text = vrIccMax
                Me.nudLoopBICCMax.Increment = vrIccMax
            ElseIf Me.nudLoopBICCMax.Value <= 2040 Then ' > 1020 - <= 2040
                vrIccMax = 8
                Me.txtLoopBIccMaxResolution.Text = vrIccMax
                Me.nudLoopBICCMax.Increment = vrIccMax
            End If
        Else ' Default to 1 (if non-vr14 mode)
            Dim vrIccMax As Integer = 1
            Me.txtLoopBIccMaxResolution.Text = vrIccMax
            Me.nudLoopBICCMax.Increment = vrIccMax
        End If
    End Sub
#End Region

#Region "TextBox Changed"
    ' Summary:
    '     Occurs when the Text property value changes.
    Private Sub txtBoxLoopAPwrInMax2Eh_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBoxLoopAPwrInMax2Eh.TextChanged
        ' Runs on every keystroke. Empty or non-numeric text only sets an error. A numeric value
        ' clears the error, applies the range and resolution for the current SVID mode, and copies
        ' the value into the Loop B and Psys Pin max controls.
        Dim val As Integer = 0
        If (Integer.TryParse(txtBoxLoopAPwrInMax2Eh.Text, val)) Then

            SetError(Me.txtBoxLoopAPwrInMax2Eh, "")

            ' Index 0 is VR14 mode. Any index other than 0 or 1 skips the mode-specific updates
            ' but still runs the copying below.
            Select Case cboLoopASvidSupport.SelectedIndex
                Case 0 ' VR 14 Mode
                    ' Rule 3 - Loop A PinMax
                    Note3LoopA(True)
                    ' Update Loop A PwrInMaxResolution (2Eh) 
                    UpdateLoopAPwrInMaxResolution(True)
                Case 1 'Non-VR14 mode
                    ' Rule 3 - Loop A PinMax
                    Note3LoopA(False)
                    If (Me.txtBoxLoopAPwrInMax2Eh.Text = "") Then
                        Me.txtLoopAActualPinMax.Text = nudLoopAPinMaxAdd.Value
                    Else
                        ' In non-VR14 mode the actual Pin max is refreshed here; in VR14 mode this
                        ' handler does not update it.
                        Me.txtLoopAActualPinMax.Text = Convert.ToInt32(Me.txtBoxLoopAPwrInMax2Eh.Text) + nudLoopAPinMaxAdd.Value
                    End If
            End Select

            ' Loop A's 2Eh value is mirrored into both the Loop B Pin max and the Psys max Pin
            ' controls, so editing Loop A also changes what those show.
            If (Me.txtBoxLoopAPwrInMax2Eh.Text <> "") Then
                Dim pin2Eh As Integer = Convert.ToInt32(txtBoxLoopAPwrInMax2Eh.Text)
                SetValue(nudLoopBPinMax, pin2Eh)
                txtLoopBPinMax.Text = txtBoxLoopAPwrInMax2Eh.Text

                ' Pin Max
                SetValue(nudPsysMaxPin, pin2Eh)
                txtPsysMaxPin.Text = txtBoxLoopAPwrInMax2Eh.Text
            End If

            If FormLoaded Then
                UpdateWriteButtonText()
            End If
        Else
            ' The range fields and mirrored controls are left alone, so they keep the last numeric
            ' value.
            SetError(Me.txtBoxLoopAPwrInMax2Eh, "Input value is wrong. Accepts only numeric values.")
        End If
    End Sub
    ''' <summary>
    ''' An edit of the max VID offset only marks the form as changed.
    ''' </summary>
    Private Sub nudLoopAMaxVidOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAMaxVidOffset.ValueChanged
        UpdateWriteButtonText()
    End Sub
    Private Sub nudLoopBMaxVidOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBMaxVidOffset.ValueChanged
        UpdateWriteButtonText()
    End Sub
    ''' <summary>
    ''' Only SVID index 1 adds the add-on into the actual Icc max display, matching the rule in
    ''' Action_60_14.
    ''' </summary>
    Private Sub nudLoopAIccMaxAdd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAIccMaxAdd.ValueChanged
        If (cboLoopASvidSupport.SelectedIndex = 1) Then
            txtLoopAActualIccMax.Text = nudLoopAIccMax.Value + nudLoopAIccMaxAdd.Value
        End If
        If FormLoaded Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Action_60_15 recomputes the sum in every mode, unlike the add-on handler, which checks the
    ''' SVID index first.
    ''' </summary>
    Private Sub nudLoopAIccMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAIccMax.ValueChanged
        Action_60_15()
        If FormLoaded Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Order matters. Loop A's actual Pin max is updated, the add-on is copied into Loop B's add-on
    ''' text, and then Action_60_1_16 reads that text. Running it before the copy would use the old
    ''' add-on.
    ''' </summary>
    Private Sub nudLoopAPinMaxAdd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAPinMaxAdd.ValueChanged
        Action_60_16()
        txtBoxLoopBPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
        Action_60_1_16()
        If FormLoaded Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Each click creates and shows a new modeless settings window.
    ''' </summary>
    Private Sub lblEditInPsys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEditInPsys.Click
        Dim frmSequoiaSettings As SequoiaInputSettings = New SequoiaInputSettings
        If frmSequoiaSettings IsNot Nothing Then
            frmSequoiaSettings.Show()
        End If
    End Sub
    ' VR14 *************************************
    Private Sub nudLoopBIccMaxAdd_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBIccMaxAdd.ValueChanged
        ' Recomputes Loop B actual Icc max as base plus add-on, regardless of SVID mode.
        Action_60_1_15()
        If FormLoaded Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Shared by the Loop A and Loop B all-call address combos; a change only marks the form as
    ''' changed.
    ''' </summary>
    Private Sub cboLoopBAllCallAddress_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAAllCallAddress.SelectedIndexChanged, cboLoopBAllCallAddress.SelectedIndexChanged
        If FormLoaded Then
            UpdateWriteButtonText()
        End If
    End Sub

    ''' <summary>
    ''' One handler for the date code, lot code and capability controls; each change only marks the
    ''' form as changed.
    ''' </summary>
    Private Sub nudLoopADateCode_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopADateCode.ValueChanged, nudLoopALotCode.ValueChanged, nudLoopACapability.ValueChanged
        If FormLoaded Then
            UpdateWriteButtonText()
        End If
    End Sub
    ''' <summary>
    ''' Created on the first hover and reused after that, so repeated hovers do not build new
    ''' ToolTip components.
    ''' </summary>
    Private loopAPinMaxToolTip As System.Windows.Forms.ToolTip
    Private Sub txtBoxLoopAPwrInMax2Eh_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBoxLoopAPwrInMax2Eh.MouseHover
        If loopAPinMaxToolTip Is Nothing Then
            loopAPinMaxToolTip = New System.Windows.Forms.ToolTip()
        End If
        Dim inputToolTip2Eh As System.Windows.Forms.ToolTip = loopAPinMaxToolTip
        ' The tip text follows the same mode split as the range check: up to 8160 in VR14 mode
        ' (index 0), otherwise up to 510.
        If cboLoopASvidSupport.SelectedIndex = 0 Then
            inputToolTip2Eh.SetToolTip(Me.txtBoxLoopAPwrInMax2Eh, "Range [0 - 8160]")
        Else
            inputToolTip2Eh.SetToolTip(Me.txtBoxLoopAPwrInMax2Eh, "Range [0 - 510]")
        End If

    End Sub
    ''' <summary>
    ''' Checks the value when focus leaves the box, using fixed bounds rather than the Note3LoopA
    ''' fields. e.Cancel is never set, so focus moves on even while an error is shown.
    ''' </summary>
    Private Sub txtBoxLoopAPwrInMax2Eh_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBoxLoopAPwrInMax2Eh.Validating
        Dim val As Integer = 0
        If (Integer.TryParse(txtBoxLoopAPwrInMax2Eh.Text, val)) Then
            If (cboLoopASvidSupport.SelectedIndex = 0) Then
                If (val < 0 Or val > 8160) Then
                    SetError(Me.txtBoxLoopAPwrInMax2Eh, "Not a valid value. The range is 0 - 8160")
                Else
                    SetError(Me.txtBoxLoopAPwrInMax2Eh, "")
                End If
            Else
                If (val < 0 Or val > 510) Then
                    SetError(Me.txtBoxLoopAPwrInMax2Eh, "Not a valid value. The range is 0 - 510")
                Else
                    SetError(Me.txtBoxLoopAPwrInMax2Eh, "")
                End If
            End If
        Else
            SetError(Me.txtBoxLoopAPwrInMax2Eh, "Input value is wrong. Accepts only numeric values.")
        End If
    End Sub
#End Region

End Class
