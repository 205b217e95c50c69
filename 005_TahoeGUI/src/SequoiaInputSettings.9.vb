' Handles part of the Sequoia input-settings form. It derives the Vin OVP upper bound from device
' registers, opens the input-sense design tool and help, rebuilds the Iin source choices when the
' common-footprint box changes, and sends a fixed register write sequence for calibration.
' Register values come from GetRegisterValue for the device picked by SelectedGroupIndex and
' SelectedDeviceIndex, so those indexes must point at the current device before any handler runs.
' The Iin handler maps a combination of seven register values onto a combo index and enables the
' matching settings groups.
Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

    Private Sub UpdateVinOVP()
        'Description - Update Vin OVP Limit
        Dim PiMeasurement As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN)
        Dim VinSlope As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_VIN_PWL_SLOPE)
        Dim VinLimit As Single
        If PiMeasurement = 1 Then
            ' The slope is scaled by 1/32, offset by 1.5, then floored to a 0.5 step; e.g.
            ' VinSlope 64 gives 64/32 + 1.5 = 3.5, 3.5/0.5 = 7, so the limit is 3.5.
            VinLimit = Math.Floor(((VinSlope / (2 ^ 5)) + 1.5) / 0.5) * 0.5
        Else
            ' The gain is scaled by 1/32 and floored to a 0.5 step; e.g. a gain of 100 gives
            ' 3.125, which is 6.25 halves, floored to 6, so the limit is 3.0.
            VinLimit = Math.Floor((nudVinSenseGain.Value / 32) / 0.5) * 0.5
        End If
        nudVinOVP.Minimum = 0
        ' If the new Maximum is below the control's current Value, the NumericUpDown clamps Value
        ' down to it.
        nudVinOVP.Maximum = VinLimit
    End Sub
    Private Sub btnInputSenseDesignTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputSenseDesignTool.Click
        ' Creates the design tool form only on first use and reuses that instance afterward; a
        ' form that is already visible is raised instead of shown again.
        If frmInputSenseDesignTool Is Nothing Then frmInputSenseDesignTool = New SequoiaInputSenseDesignTool
        If frmInputSenseDesignTool.Visible = True Then
            frmInputSenseDesignTool.BringToFront()
        Else
            frmInputSenseDesignTool.Show()
        End If
    End Sub
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.InputSettings)
    End Sub

    Private Sub chkCommonFootprint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCommonFootprint.CheckedChanged
        Dim Isys_Src_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL)
        Dim IinEstEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN)
        Dim PiMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN)
        Dim IinMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN)
        Dim PsysEnable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE)
        Dim Psys2p0SrcSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL)
        ' All seven values are read before branching; PsysSrcSel takes its value from
        ' LP3_PSYS_INPUT_IS_ISYS.
        Dim PsysSrcSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS)

        If chkCommonFootprint.Visible = True And chkCommonFootprint.Checked = True Then
            ' The count checks keep tabVsys from being inserted twice or removed when absent; with
            ' three pages, index 3 appends it as the fourth.
            If tbcTopLevel.TabPages.Count = 3 Then
                tbcTopLevel.TabPages.Insert(3, tabVsys)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 4 Then
                tbcTopLevel.TabPages.Remove(tabVsys)
            End If
        End If
        ' The list is rebuilt on every change; for part numbers other than the two checked below
        ' it stays empty.
        cboIinSource.Items.Clear()
        If chkCommonFootprint.Checked = True Then
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14284A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18284A" Then
                ' With common footprint only the TSEN2 Isys source is offered, so the combo is
                ' locked to it and only the current-sense group stays editable.
                cboIinSource.Enabled = False
                cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                cboIinSource.SelectedIndex = 0
                grpIinPiMeasurement.Enabled = False
                cboPiCalTime.Enabled = False
                grpIinCurrentSense.Enabled = True
                grpIinEstimate.Enabled = False
            End If
        Else
            If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14284A" Or Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18284A" Then
                cboIinSource.Enabled = True
                cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                cboIinSource.Items.Add("Iin Sense Amplifier with PSYSP_IINSEN_VAUX pin (Isys)")
                cboIinSource.Items.Add("PI Sense (Isys)")
                cboIinSource.Items.Add("PwrIn Sense with PSYSP_IINSEN_VAUX pin (Psys)")
                cboIinSource.Items.Add("Vsys")
                ' Each branch matches one exact register combination to the item at the same
                ' position in the list above. For example, PI_MEAS_EN 1, IIN_MEAS_EN 1,
                ' PSYS_ENABLE 1, IIN_EST_EN 0, ISYS_SRC_SEL 0, PSYS_2P0_SRC_SEL 3 and
                ' LP3_PSYS_INPUT_IS_ISYS 1 selects item 3, PI Sense.
                If PiMeasEn = 0 And IinMeasEn = 0 And PsysEnable = 0 And IinEstEn = 1 And Isys_Src_Sel = 0 And Psys2p0SrcSel = 0 Then
                    cboIinSource.SelectedIndex = 0
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = False
                    grpIinEstimate.Enabled = True
                ElseIf PiMeasEn = 0 And IinMeasEn = 1 And PsysEnable = 1 And IinEstEn = 0 And Isys_Src_Sel = 1 And Psys2p0SrcSel = 3 And PsysSrcSel = 1 Then
                    cboIinSource.SelectedIndex = 1
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = False
                    Dim Tsen2_Vaux_Src_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
                    ' Clears any earlier error on the parent before the TSEN2 check; only this
                    ' branch does so.
                    SetError(cboIinSource.Parent, "")
                    ' A TS_VAUX_SRC_SEL of 3 only adds a warning, and the selection still stands.
                    If Tsen2_Vaux_Src_Sel = 3 Then
                        SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                    End If
                ElseIf PiMeasEn = 0 And IinMeasEn = 1 And PsysEnable = 1 And IinEstEn = 0 And Isys_Src_Sel = 0 And Psys2p0SrcSel = 3 And PsysSrcSel = 1 Then
                    cboIinSource.SelectedIndex = 2
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = False
                ElseIf PiMeasEn = 1 And IinMeasEn = 1 And PsysEnable = 1 And IinEstEn = 0 And Isys_Src_Sel = 0 And Psys2p0SrcSel = 3 And PsysSrcSel = 1 Then
                    cboIinSource.SelectedIndex = 3
                    grpIinPiMeasurement.Enabled = True
                    cboPiCalTime.Enabled = True
                    grpIinCurrentSense.Enabled = False
                    grpIinEstimate.Enabled = False
                ElseIf PiMeasEn = 0 And IinMeasEn = 1 And PsysEnable = 1 And IinEstEn = 1 And Isys_Src_Sel = 0 And Psys2p0SrcSel = 2 And PsysSrcSel = 0 Then
                    cboIinSource.SelectedIndex = 4
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = True
                ElseIf PiMeasEn = 0 And IinMeasEn = 1 And PsysEnable = 1 And IinEstEn = 0 And Isys_Src_Sel = 0 And Psys2p0SrcSel = 1 And PsysSrcSel = 1 Then
                    cboIinSource.SelectedIndex = 5
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = True
                Else
                    ' Any other combination leaves nothing selected, flags an error, and enables
                    ' the PI measurement and current-sense groups instead of the estimate group.
                    cboIinSource.SelectedIndex = -1
                    SetError(cboIinSource.Parent, "select a valid item")
                    grpIinEstimate.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinPiMeasurement.Enabled = True
                    cboPiCalTime.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub btnCalibration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibration.Click

        Dim RegisterList As New List(Of Byte())
        Dim regPage As Byte = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress
        ' Two byte arrays are sent in order, each starting with the device address; the second
        ' byte of each equals the number of bytes that follow it.
        RegisterList.Add(New Byte() {regPage, 2, &H0, &H32})
        RegisterList.Add(New Byte() {regPage, 1, &H27})
        WriteRegisterList(RegisterList)
    End Sub

    ''' <summary>
    ''' Opens the same help topic as btnHelp_Click, but this is the method tied to btnHelp.Click by
    ''' its Handles clause.
    ''' </summary>
    Private Sub btnHelp_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.InputSettings)
    End Sub


End Class
