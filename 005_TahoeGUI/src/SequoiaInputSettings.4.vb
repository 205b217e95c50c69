' Validates the input-settings form and keeps its controls in step with device register values.
' CheckErrors walks every tab page and nested container, reading the error provider to mark each
' tab page through its Tag (0 clean, 1 error) and to report whether any error exists on the form.
' The combo box change handler and Table10_1 write the errors and warnings that this walk reads,
' placing them on a combo box's parent rather than on the combo box itself. Table10_1 reads
' several registers of the selected group and device through GetRegisterValue, picks the matching
' input-current source, enables only the groups that source uses, and then fills the source list
' according to the device part number. BuildControlDictionary links control names to register
' identifiers and can run only once for a given dictionary.
Imports System
Imports System.Math

Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.UsbCommandModule

Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

    'Form Level Declarations


#Region "Error Checking"

    ''' <summary>
    ''' Returns True when any control on any top-level tab page carries an error. Each page's Tag is
    ''' reset to 0 and is set to 1 if any direct control, or anything nested under it, reports an
    ''' error. Once set to 1, a page's Tag stays set for the rest of that page's loop.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim TabItem As TabPage
        Dim formError As Boolean = False
        Dim tabError As Boolean = False

        'Checks each item in the form for errors
        For Each TabItem In Me.tbcTopLevel.TabPages
            ' Reset here so a page whose errors were fixed since the last check loses its mark.
            TabItem.Tag = 0

            For Each controlItem In TabItem.Controls
                ' formError accumulates across all pages and is never reset. tabError is reused
                ' for each control, so it is cleared after each control has been checked.
                CheckErrors(controlItem, formError, tabError)

                'Sets the Appropriate tabpage flag
                If tabError = True Then
                    TabItem.Tag = 1
                End If

                tabError = False
            Next
        Next
        ' The tab page Tags are updated as a side effect, whatever the result.
        Return formError
    End Function

    ''' <summary>
    ''' Recursive worker that sets formError and tabError to True when it finds an error and never
    ''' sets them back to False, so callers must reset them. Matching is on the exact runtime type.
    ''' A class derived from GroupBox, Panel or TabControl therefore falls to Case Else, and its
    ''' children are not visited. Other container types are likewise checked only on themselves.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, _
                            ByRef formError As Boolean, _
                            ByRef tabError As Boolean)


        Select Case controlItem.GetType

            Case GetType(TabControl)
                Dim ItemTabControl As TabControl
                Dim ItemTabPage As TabPage
                Dim errorState As Boolean
                ItemTabControl = controlItem

                ' Each nested tab page gets its own Tag marker from a fresh errorState. An error
                ' on any inner page also propagates up through tabError and marks the outer page.
                For Each ItemTabPage In ItemTabControl.TabPages
                    errorState = False
                    ItemTabPage.Tag = 0

                    For Each childControl As Control In ItemTabPage.Controls
                        CheckErrors(childControl, formError, errorState)
                    Next

                    'Sets the Appropriate tabpage flag
                    If errorState = True Then
                        ItemTabPage.Tag = 1
                        tabError = True
                    End If

                Next

            Case GetType(GroupBox)
                Dim CTRL As GroupBox = controlItem

                ' Only enabled group boxes are validated. A disabled group has its errors cleared
                ' instead, so its contents do not count toward formError.
                If CTRL.Enabled = True Then
                    For Each childConItem As Control In CTRL.Controls
                        CheckErrors(childConItem, formError, tabError)
                    Next

                Else
                    For Each childConItem As Control In CTRL.Controls
                        ClearErrors(controlItem)
                    Next
                End If


            ' Panels are descended into whether or not they are enabled.
            Case GetType(Panel)
                Dim pnl As Panel = controlItem

                For Each chi As Control In pnl.Controls
                    CheckErrors(chi, formError, tabError)
                Next

            ' Combo box errors are stored on the parent control, so the parent is queried. A
            ' disabled combo box first has its parent's error and warning erased. The error is
            ' then re-read, which now gives an empty string and so counts as no error.
            Case GetType(ComboBox)
                Dim strError As String = ""
                strError = ErrorProvider1.GetError(controlItem.Parent)
                If controlItem.Enabled = False Then
                    SetError(controlItem.Parent, "")
                    SetWarning(controlItem.Parent, "")
                    strError = ErrorProvider1.GetError(controlItem.Parent) 'Refreshes the list
                End If

                If strError.Length > 0 Then
                    tabError = True
                    formError = True
                    Exit Select
                End If

            ' Any other control, such as a numeric field or check box, is checked on itself
            ' through the error provider.
            Case Else
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Clears errors recursively through nested group boxes. For any other control it clears only
    ''' that control's own error, not the errors of its children.
    ''' </summary>
    Private Sub ClearErrors(ByRef controlItem As Control)
        If controlItem.GetType = GetType(GroupBox) Then
            Dim castValue As GroupBox = controlItem
            For Each Ctrl As Control In castValue.Controls
                ClearErrors(Ctrl)
            Next
        Else
            SetError(controlItem, "")
        End If
    End Sub

    ''' <summary>
    ''' Sets all controls in the provided collection recursively to the 5 pixel spacing.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        ' Applies the 5-pixel padding and middle-right alignment depth first to every descendant
        ' that exists at call time. Controls added afterwards are not covered unless this runs
        ' again.
        For Each Ctrl As Control In controls
            Provider.SetIconPadding(Ctrl, 5)
            Provider.SetIconAlignment(Ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, Ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Collects every non-empty error string, visiting each control before its children. Duplicates
    ''' are kept. Only members of the collection are read, never the control that owns it. Because
    ''' it is Shared, it depends on nothing in the form instance.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim strError As String
        For Each Ctrl As Control In controls
            strError = provider.GetError(Ctrl)
            If strError.Length > 0 Then
                errors.Add(strError)
            End If
            ErrorProviderErrorsList(provider, Ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' A Nothing sender is ignored, which lets callers pass a Parent that may be Nothing. Passing
    ''' an empty string removes the error.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If sender IsNot Nothing Then ErrorProvider1.SetError(sender, errorString)
    End Sub

    ''' <summary>
    ''' Warnings use a second provider, so a control can show a warning and an error at once.
    ''' CheckErrors reads only ErrorProvider1, so warnings never block the form.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If sender IsNot Nothing Then WarningProvider.SetError(sender, warningString)
    End Sub

    ''' <summary>
    ''' Maps each control's Name to the register identifier it edits. Dictionary.Add throws
    ''' ArgumentException on a repeated key, so this can run only once per dictionary, and every
    ''' control listed needs a distinct Name. One register may appear under two names, as
    ''' PI_VIN_PWL_SLOPE does here for nudPiVinSenseGain and nudVsysSenseGain.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ControlDictionary.Add(chkCommonFootprint.Name, Sequoia.COMMON_FOOTPRINT_EN)
        ControlDictionary.Add(cboVinSource.Name, Sequoia.VIN_SRC_SEL)
        ControlDictionary.Add(nudVinFixed.Name, Sequoia.VIN_FIX)
        ControlDictionary.Add(nudVinSenseGain.Name, Sequoia.VIN_PWL_SLOPE)
        ControlDictionary.Add(nudVinReadingOffset.Name, Sequoia.VIN_TRIM)
        ControlDictionary.Add(chkClearFaultWhenVinToggle.Name, Sequoia.VIN_CLEAR_FAULTS_EN)
        ControlDictionary.Add(nudVinOn.Name, Sequoia.LPD_VIN_ON_THR)
        ControlDictionary.Add(nudVinOVP.Name, Sequoia.LPD_VIN_IOVP_THR)
        ControlDictionary.Add(nudVinUVP.Name, Sequoia.LPD_VIN_IUVP_THR)

        ControlDictionary.Add(cboVauxSource.Name, Sequoia.TS_VAUX_SRC_SEL)
        ControlDictionary.Add(nudVauxSenseGain.Name, Sequoia.VAUX_PWL_SLOPE)
        ControlDictionary.Add(nudVauxReadingOffset.Name, Sequoia.VAUX_TRIM)
        ControlDictionary.Add(nudVauxOn.Name, Sequoia.VAUX_ON_THR)
        ControlDictionary.Add(nudVauxUVP.Name, Sequoia.VAUX_IUVP_THR)

        ControlDictionary.Add(nudIinOffset.Name, Sequoia.IIN_TRIM)
        ControlDictionary.Add(nudIinSenseGain.Name, Sequoia.IIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiIinSenseGain.Name, Sequoia.PI_IIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiVinSenseGain.Name, Sequoia.PI_VIN_PWL_SLOPE)
        ControlDictionary.Add(nudPiVinOffset.Name, Sequoia.PI_VIN_PWL_OFFSET)
        ControlDictionary.Add(cboPiCalTime.Name, Sequoia.PIP_CAL_BYPASS)

        ControlDictionary.Add(nudIinProtectionThr.Name, Sequoia.LPD_IIN_IOCP_THR)
        ControlDictionary.Add(nudPinProtectionThr.Name, Sequoia.LPD_PIN_CATFAULT_LIMIT)
        ControlDictionary.Add(nudIinEstimateGain.Name, Sequoia.IIN_EST_ALPHA)
        ControlDictionary.Add(nudIinEstimateOffset.Name, Sequoia.IIN_EST_OFFSET)

        ControlDictionary.Add(cboPiCalTemperature.Name, Sequoia.PI_CAL_TEMP_DELTA_SEL)
        ControlDictionary.Add(nudVsysSenseGain.Name, SequoiaRegisterModule.Sequoia.PI_VIN_PWL_SLOPE)

    End Sub

#End Region

#Region "Generic Events"


    ''' <summary>
    ''' Shared handler for the listed combo boxes. It runs whenever SelectedIndex changes, including
    ''' when code such as Table10_1 sets the index. Programmatic updates therefore also change the
    ''' write button text.
    ''' </summary>
    Private Sub cboInputSettings_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cboVinSource.SelectedIndexChanged, cboVinSenseType.SelectedIndexChanged, cboIinSource.SelectedIndexChanged,
        cboVauxEnabledFor.SelectedIndexChanged, cboVauxSource.SelectedIndexChanged, cboVinOVPResponse.SelectedIndexChanged,
        cboVauxUVPResponse.SelectedIndexChanged, cboPinProtectionResponse.SelectedIndexChanged, cboPiCalTemperature.SelectedIndexChanged, cboPiCalTime.SelectedIndexChanged

        Dim Message As String = ""
        Dim ComboBoxControl As ComboBox = sender

        'Error checking to handle when an item is selected that doesn't have an associated numeric value
        If ComboBoxControl.SelectedIndex = -1 Then
            Message = "select a valid item"
        Else
            Message = ""
        End If
        ' The error goes on the parent because CheckErrors reads combo box errors from there. A
        ' valid selection clears any earlier error.
        SetError(ComboBoxControl.Parent, Message)

        Select Case ComboBoxControl.Name
            Case cboVauxSource.Name

                ' The warning is cleared first, so it remains only while the condition below
                ' holds.
                SetWarning(cboVauxSource.Parent, "")

                'Checks if there's a warning for TSEN2 being set to 2 Fuctions
                Dim ISYS_SRC_SEL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL)
                ' The register is read through GetRegisterValue for the currently selected group
                ' and device, not taken from the form. Example: source index 2 with ISYS_SRC_SEL
                ' reading 1 shows the warning. Index 2 with the register at 0, or any other index,
                ' leaves the warning cleared.
                If (cboVauxSource.SelectedIndex = 2 And ISYS_SRC_SEL = 1) Then
                    'Programming TSEN2_2_FUNC_SEL register differenty (Estimate Vs Sense)
                    'triggers a warning to double check which function will be used.
                    SetWarning(cboVauxSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                End If

            Case cboVinSenseType.Name
                'Changes the image in the picture box depending on what item is selected
                If ComboBoxControl.SelectedIndex = 0 Then
                    picVinSenseType.Image = My.Resources.PicDividerSenseType
                ElseIf ComboBoxControl.SelectedIndex = 1 Then
                    picVinSenseType.Image = My.Resources.PicPISenseType
                End If
                ' UpdateVinOVP runs on every change of this combo box. Indices other than 0 and 1
                ' leave the picture unchanged.
                UpdateVinOVP()
            Case cboVinSource.Name
                ' Index 0 disables the fixed Vin value and its labels. Any other index, including
                ' -1, enables them.
                If ComboBoxControl.SelectedIndex = 0 Then
                    nudVinFixed.Enabled = False
                    lblVinFixed.Enabled = False
                    lblVinFixedUnit.Enabled = False
                Else
                    nudVinFixed.Enabled = True
                    lblVinFixed.Enabled = True
                    lblVinFixedUnit.Enabled = True
                End If
            Case cboVauxEnabledFor.Name
                ' Index 0 disables the Vaux source, both Vaux groups and the reading offset. After
                ' that, CheckErrors clears errors inside the two disabled groups and on the source
                ' combo box's parent, so they stop counting. Any other index enables these
                ' controls again.
                If cboVauxEnabledFor.SelectedIndex = 0 Then
                    cboVauxSource.Enabled = False
                    grpVauxSenseNetwork.Enabled = False
                    grpVauxSettings.Enabled = False
                    nudVauxReadingOffset.Enabled = False
                Else
                    cboVauxSource.Enabled = True
                    grpVauxSenseNetwork.Enabled = True
                    grpVauxSettings.Enabled = True
                    nudVauxReadingOffset.Enabled = True

                End If
        End Select

        ' The trailing asterisk shows that the form holds changes that have not yet been written
        ' to the device.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Derives the input-current source from seven register values and enables the matching groups.
    ''' The first If chain tests fixed combinations in order. The first match sets
    ''' cboIinSource.SelectedIndex (0 to 6) and the enabled state of the PI measurement group, PI
    ''' calibration time, current-sense group, estimate group and power-in group. Any other
    ''' combination sets index -1 and puts an error on the parent. The Select Case afterwards
    ''' appends list items by part number and, in two branches, repeats the combination tests.
    ''' </summary>
    Private Sub Table10_1()
        Dim DRG_2_FUNC_SEL As Integer
        Dim IIN_EST_EN As Integer
        Dim PI_MEAS_EN As Integer
        Dim IIN_MEAS_EN As Integer
        Dim PSYS_ENABLE As Integer
        Dim PSYS_2P0_SRC_SEL As Integer
        Dim LP3_PSYS_INPUT_IS_ISYS As Integer

        ' The local DRG_2_FUNC_SEL holds the ISYS_SRC_SEL register, so every later comparison on
        ' DRG_2_FUNC_SEL tests that register.
        DRG_2_FUNC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL)
        IIN_EST_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN)
        PI_MEAS_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN)
        IIN_MEAS_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN)
        PSYS_ENABLE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE)
        PSYS_2P0_SRC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL)
        LP3_PSYS_INPUT_IS_ISYS = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS)

        ' Example: PI_MEAS_EN 0, IIN_MEAS_EN 0, PSYS_ENABLE 0, IIN_EST_EN 1, ISYS_SRC_SEL 0 and
        ' PSYS_2P0_SRC_SEL 0 land here. The result is index 0 with only the estimate group
        ' enabled. LP3_PSYS_INPUT_IS_ISYS is not tested in this case.
        If PI_MEAS_EN = 0 And IIN_MEAS_EN = 0 And PSYS_ENABLE = 0 And IIN_EST_EN = 1 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 0 Then
            'Estimate	                        ' PDF Table 10-1
            'PI_MEAS_EN = 0                     ' PDF Table 10-1
            'IIN_MEAS_EN = 0                    ' PDF Table 10-1
            'PSYS_ENABLE = 0                    ' PDF Table 10-1
            'IIN_EST_EN = 1                     ' PDF Table 10-1
            'DRG_2_FUNC_SEL = 0                 ' PDF Table 10-1
            'PSYS_2P0_SRC_SEL = 0               ' PDF Table 10-1

            'Iin Source
            cboIinSource.SelectedIndex = 0

            'Backend controls
            grpIinPiMeasurement.Enabled = False
            cboPiCalTime.Enabled = False
            grpIinCurrentSense.Enabled = False
            grpIinEstimate.Enabled = True
            grpPwrin.Enabled = False

        ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 1 And PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 Then
            'Iin sense amp with TSEN2_ISYS_VAUX pin (this is currently our generic integration)
            'PI_MEAS_EN = 0                     ' PDF Table 10-1
            'IIN_MEAS_EN = 1                    ' PDF Table 10-1
            'PSYS_ENABLE = 1                    ' PDF Table 10-1
            'IIN_EST_EN = 0                     ' PDF Table 10-1
            'DRG_2_FUNC_SEL = 1                 ' PDF Table 10-1
            'PSYS_2P0_SRC_SEL = 3               ' PDF Table 10-1

            'Iin Source
            cboIinSource.SelectedIndex = 1

            'Backend controls
            grpIinPiMeasurement.Enabled = False
            cboPiCalTime.Enabled = False
            grpIinCurrentSense.Enabled = True
            grpIinEstimate.Enabled = False
            grpPwrin.Enabled = False

            ' A TS_VAUX_SRC_SEL reading of 3 adds the shared-pin warning. This branch also clears
            ' any earlier source error on the parent, since the combination is a listed one.
            Dim TSEN2_2_FUNC_SEL As Integer
            TSEN2_2_FUNC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)

            SetError(cboIinSource.Parent, "")
            If TSEN2_2_FUNC_SEL = 3 Then       'Programming TSEN2_2_FUNC_SEL register differenty (Estimate Vs Sense) triggers a warning to double check which function will be used.
                SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
            End If

        ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 Then
            'XDPE1x284/7
            'Iin sense amp with TSEN2_ISYS_VAUX pin - PI_MEAS_EN = 0, IIN_MEAS_EN = 1, PSYS_ENABLE = 1, IIN_EST_EN = 0, DRG_2_FUNC_SEL = 0, PSYS_2P0_SRC_SEL = 3, LP3_PSYS_INPUT_IS_ISYS = 1

            'Iin Source
            cboIinSource.SelectedIndex = 2

            'Backend controls
            grpIinPiMeasurement.Enabled = False
            ' Differs from the index 1 case only by ISYS_SRC_SEL being 0. It raises no warning and
            ' leaves any earlier parent error in place.
            cboPiCalTime.Enabled = False
            grpIinCurrentSense.Enabled = True
            grpIinEstimate.Enabled = False
            grpPwrin.Enabled = False

        ElseIf PI_MEAS_EN = 1 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 Then
            'PI_MEAS_EN = 1                     ' PDF Table 10-1
            'IIN_MEAS_EN = 1                    ' PDF Table 10-1
            'PSYS_ENABLE = 1                    ' PDF Table 10-1
            'IIN_EST_EN = 0                     ' PDF Table 10-1
            'DRG_2_FUNC_SEL = 0                 ' PDF Table 10-1
            'PSYS_2P0_SRC_SEL = 3               ' PDF Table 10-1

            'Iin Source
            cboIinSource.SelectedIndex = 3

            'Backend Controls
            grpIinPiMeasurement.Enabled = True
            ' Among the listed combinations, only this one (PI_MEAS_EN 1) enables the PI
            ' measurement group and the calibration time.
            cboPiCalTime.Enabled = True
            grpIinCurrentSense.Enabled = False
            grpIinEstimate.Enabled = False
            grpPwrin.Enabled = False

        ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 2 And LP3_PSYS_INPUT_IS_ISYS = 0 Then
            'PwrIn Sense with PSYSP_IINSEN_VAUX pin
            'PI_MEAS_EN = 0                     ' PDF Table 10-1
            'IIN_MEAS_EN = 1                    ' PDF Table 10-1
            'PSYS_ENABLE = 1                    ' PDF Table 10-1
            'IIN_EST_EN = 0                     ' PDF Table 10-1
            'DRG_2_FUNC_SEL = 0                 ' PDF Table 10-1
            'PSYS_2P0_SRC_SEL = 2               ' PDF Table 10-1
            'LP3_PSYS_INPUT_IS_ISYS = 0         ' PDF Table 10-1

            'Iin Source
            cboIinSource.SelectedIndex = 4

            'Backend Controls
            grpIinPiMeasurement.Enabled = False
            ' Example: PSYS_2P0_SRC_SEL 2 with LP3_PSYS_INPUT_IS_ISYS 0 gives index 4, with the
            ' current-sense, estimate and power-in groups all enabled.
            cboPiCalTime.Enabled = False
            grpIinCurrentSense.Enabled = True
            grpIinEstimate.Enabled = True
            grpPwrin.Enabled = True

        ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 1 And LP3_PSYS_INPUT_IS_ISYS = 1 Then
            'PI_MEAS_EN = 0                     ' PDF Table 10-2
            'IIN_MEAS_EN = 1                    ' PDF Table 10-2
            'PSYS_ENABLE = 1                    ' PDF Table 10-2
            'IIN_EST_EN = 0                     ' PDF Table 10-1
            'DRG_2_FUNC_SEL = 0                 ' PDF Table 10-2
            'PSYS_2P0_SRC_SEL = 1               ' PDF Table 10-2

            'Iin Source
            cboIinSource.SelectedIndex = 5

            'Backend Controls
            grpIinPiMeasurement.Enabled = False
            ' Index 5 requires PSYS_2P0_SRC_SEL 1 and LP3_PSYS_INPUT_IS_ISYS 1, and it enables the
            ' same groups as index 4.
            cboPiCalTime.Enabled = False
            grpIinCurrentSense.Enabled = True
            grpIinEstimate.Enabled = True
            grpPwrin.Enabled = True

        ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 0 And PSYS_ENABLE = 0 And IIN_EST_EN = 0 Then
            'PI_MEAS_EN = 0                     ' PDF Table 10-1, 10-2
            'IIN_MEAS_EN = 0                    ' PDF Table 10-1, 10-2
            'PSYS_ENABLE = 0                    ' PDF Table 10-1, 10-2
            'IIN_EST_EN = 0                     ' PDF Table 10-1, 10-2

            'Iin Source
            cboIinSource.SelectedIndex = 6

            'Backend Controls
            grpIinPiMeasurement.Enabled = False
            ' The disabled case tests only the four enable flags, so ISYS_SRC_SEL,
            ' PSYS_2P0_SRC_SEL and LP3_PSYS_INPUT_IS_ISYS may hold any value. It cannot overlap
            ' the estimate case, which needs IIN_EST_EN 1.
            cboPiCalTime.Enabled = False
            grpIinCurrentSense.Enabled = False
            grpIinEstimate.Enabled = False
            grpPwrin.Enabled = False
        Else
            ' Any unlisted combination, for example PI_MEAS_EN 1 with IIN_MEAS_EN 0, clears the
            ' selection and flags the parent. CheckErrors counts that flag as a form error while
            ' the combo box is enabled. The current-sense group and the PI controls are left
            ' enabled.
            cboIinSource.SelectedIndex = -1
            SetError(cboIinSource.Parent, "select a valid item")
            grpIinEstimate.Enabled = False
            grpIinCurrentSense.Enabled = True
            grpIinPiMeasurement.Enabled = True
            cboPiCalTime.Enabled = True
            grpPwrin.Enabled = False

        End If

        'Differences between XDPE1x283A and XDPE1x284/287A
        Dim PNstring As String = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
        ' The part number is matched as an exact string. The items appended below are in the order
        ' the conditions use, so index 0 is the estimate entry and index 6 is the disabled entry.
        Select Case PNstring
            Case "XDPE14283A", "XDPE18287A"
                ' This part lists only two sources, so only the estimate and the first
                ' current-sense combinations are tested again, against indices 0 and 1.
                cboIinSource.Items.Add("Estimate")
                cboIinSource.Items.Add("Current Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                'Estimate
                If DRG_2_FUNC_SEL = 0 And IIN_MEAS_EN = 0 And PSYS_ENABLE = 0 And PSYS_2P0_SRC_SEL = 0 And PI_MEAS_EN = 0 And IIN_EST_EN = 1 Then       'PI_MEAS_EN = 0            ' PDF Table 10-1/2  IIN_MEAS_EN = 0           ' PDF Table 10-1/2  PSYS_ENABLE = 0           ' PDF Table 10-1/2  IIN_EST_EN = 1            ' PDF Table 10-1/2 DRG_2_FUNC_SEL = 0        ' PDF Table 10-1/2  PSYS_2P0_SRC_SEL = 0      ' PDF Table 10-1/2
                    'Iin Source
                    cboIinSource.SelectedIndex = 0

                    'Backend controls
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = False
                    grpIinEstimate.Enabled = True
                    grpPwrin.Enabled = False
                    ' Current Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)
                ElseIf DRG_2_FUNC_SEL = 1 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 And PI_MEAS_EN = 0 And IIN_EST_EN = 0 Then        'PI_MEAS_EN = 0            ' PDF Table 10-1  IIN_MEAS_EN = 1           ' PDF Table 10-1  PSYS_ENABLE = 1           ' PDF Table 10-1  IIN_EST_EN = 0            ' PDF Table 10-1 DRG_2_FUNC_SEL = 1        ' PDF Table 10-1  PSYS_2P0_SRC_SEL = 3      ' PDF Table 10-1

                    'Iin Source
                    cboIinSource.SelectedIndex = 1
                    'Backend controls
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = False
                    grpPwrin.Enabled = False

                    ' Same shared-pin warning check as in the first chain, applied to this part's
                    ' second entry.
                    Dim TSEN2_2_FUNC_SEL As Integer
                    TSEN2_2_FUNC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)

                    SetError(cboIinSource.Parent, "")
                    If TSEN2_2_FUNC_SEL = 3 Then       'Programming TSEN2_2_FUNC_SEL register differenty (Estimate Vs Sense) triggers a warning to double check which function will be used.
                        SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                    End If
                Else
                    ' Unlike the general fallback, an unmatched combination for this part disables
                    ' all five controls as well as flagging the error.
                    cboIinSource.SelectedIndex = -1
                    SetError(cboIinSource.Parent, "select a valid item")
                    grpIinEstimate.Enabled = False
                    grpIinCurrentSense.Enabled = False
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpPwrin.Enabled = False
                End If
                'XDPE1x284/7 specific registers
            Case "XDPE14284A", "XDPE18284A" 'XDPE1x284/7
                'Common Footprint XDPE1x284 implementation
                If chkCommonFootprint.Checked = True Then
                    ' With the common-footprint box checked, the source list is locked to a single
                    ' entry and only the current-sense group is enabled. This overrides the
                    ' enabled states set by the first chain, although the selected index is not
                    ' changed here.
                    cboIinSource.Enabled = False
                    cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                    'Backend controls
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = False
                    grpPwrin.Enabled = False

                Else
                    ' Without the common footprint, the seven standard entries are appended. The
                    ' selection and enabled states from the first chain are kept unchanged.
                    cboIinSource.Enabled = True
                    cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                    cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                    cboIinSource.Items.Add("Iin Sense Amplifier with PSYSP_IINSEN_VAUX pin (Isys)")
                    cboIinSource.Items.Add("PI Sense (Isys)")
                    cboIinSource.Items.Add("PwrIn Sense with PSYSP_IINSEN_VAUX pin (Psys)")
                    cboIinSource.Items.Add("Vsys")
                    cboIinSource.Items.Add("Disabled")
                End If
                'XDPE12 Standard Implementation
            Case Else
                ' All other part numbers get the seven standard entries and repeat the full set of
                ' combination tests against them, so the same register values give the same index
                ' and groups as in the first chain.
                cboIinSource.Enabled = True
                cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                cboIinSource.Items.Add("Iin Sense Amplifier with PSYSP_IINSEN_VAUX pin (Isys)")
                cboIinSource.Items.Add("PI Sense (Isys)")
                cboIinSource.Items.Add("PwrIn Sense with PSYSP_IINSEN_VAUX pin (Psys)")
                cboIinSource.Items.Add("Vsys")
                cboIinSource.Items.Add("Disabled")
                'Estimate Iin (Psys/Isys disabled) 
                If PI_MEAS_EN = 0 And IIN_MEAS_EN = 0 And PSYS_ENABLE = 0 And IIN_EST_EN = 1 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 0 Then       'PI_MEAS_EN = 0            ' PDF Table 10-1/2  IIN_MEAS_EN = 0           ' PDF Table 10-1/2  PSYS_ENABLE = 0           ' PDF Table 10-1/2  IIN_EST_EN = 1            ' PDF Table 10-1/2 DRG_2_FUNC_SEL = 0        ' PDF Table 10-1/2  PSYS_2P0_SRC_SEL = 0      ' PDF Table 10-1/2
                    'Iin Source
                    cboIinSource.SelectedIndex = 0

                    'Backend controls
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = False
                    grpIinEstimate.Enabled = True
                    grpPwrin.Enabled = False
                    ' Current Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)
                ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 1 And PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 Then        'PI_MEAS_EN = 0            ' PDF Table 10-1  IIN_MEAS_EN = 1           ' PDF Table 10-1  PSYS_ENABLE = 1           ' PDF Table 10-1  IIN_EST_EN = 0            ' PDF Table 10-1 DRG_2_FUNC_SEL = 1        ' PDF Table 10-1  PSYS_2P0_SRC_SEL = 3      ' PDF Table 10-1

                    'Iin Source
                    cboIinSource.SelectedIndex = 1
                    'Backend controls
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = False
                    grpPwrin.Enabled = False

                    ' Same shared-pin warning check as for index 1 in the first chain.
                    Dim TSEN2_2_FUNC_SEL As Integer
                    TSEN2_2_FUNC_SEL = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)

                    SetError(cboIinSource.Parent, "")
                    If TSEN2_2_FUNC_SEL = 3 Then       'Programming TSEN2_2_FUNC_SEL register differenty (Estimate Vs Sense) triggers a warning to double check which function will be used.
                        SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                    End If
                ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 Then
                    'XDPE1x284/7
                    'Iin sense amp with TSEN2_ISYS_VAUX pin - PI_MEAS_EN = 0, IIN_MEAS_EN = 1, PSYS_ENABLE = 1, IIN_EST_EN = 0, DRG_2_FUNC_SEL = 0, PSYS_2P0_SRC_SEL = 3, LP3_PSYS_INPUT_IS_ISYS = 1

                    'Iin Source
                    cboIinSource.SelectedIndex = 2

                    'Backend controls
                    grpIinPiMeasurement.Enabled = False
                    ' As in the first chain, this case differs from index 1 only by ISYS_SRC_SEL
                    ' being 0.
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = False
                    grpPwrin.Enabled = False

                ElseIf PI_MEAS_EN = 1 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 3 And LP3_PSYS_INPUT_IS_ISYS = 1 Then       'PI_MEAS_EN = 1            ' PDF Table 10-1  IIN_MEAS_EN = 1           ' PDF Table 10-1  PSYS_ENABLE = 1           ' PDF Table 10-1  IIN_EST_EN = 0            ' PDF Table 10-1  DRG_2_FUNC_SEL = 0        ' PDF Table 10-1 PSYS_2P0_SRC_SEL = 3      ' PDF Table 10-1
                    'Iin Source
                    cboIinSource.SelectedIndex = 3

                    'Backend Controls
                    grpIinPiMeasurement.Enabled = True
                    ' Only the PI-sense combination among the listed ones enables the PI
                    ' measurement group and calibration time.
                    cboPiCalTime.Enabled = True
                    grpIinCurrentSense.Enabled = False
                    grpIinEstimate.Enabled = False
                    grpPwrin.Enabled = False

                ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 2 And LP3_PSYS_INPUT_IS_ISYS = 0 Then
                    'PwrIn Sense with PSYSP_IINSEN_VAUX pin
                    'PI_MEAS_EN = 0                     ' PDF Table 10-1
                    'IIN_MEAS_EN = 1                    ' PDF Table 10-1
                    'PSYS_ENABLE = 1                    ' PDF Table 10-1
                    'IIN_EST_EN = 0                     ' PDF Table 10-1
                    'DRG_2_FUNC_SEL = 0                 ' PDF Table 10-1
                    'PSYS_2P0_SRC_SEL = 2               ' PDF Table 10-1
                    'LP3_PSYS_INPUT_IS_ISYS = 0         ' PDF Table 10-1

                    'Iin Source
                    cboIinSource.SelectedIndex = 4

                    'Backend Controls
                    grpIinPiMeasurement.Enabled = False
                    ' Example: PSYS_2P0_SRC_SEL 2 with LP3_PSYS_INPUT_IS_ISYS 0 selects index 4
                    ' and enables the current-sense, estimate and power-in groups.
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = True
                    grpPwrin.Enabled = True

                ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 1 And PSYS_ENABLE = 1 And IIN_EST_EN = 0 And DRG_2_FUNC_SEL = 0 And PSYS_2P0_SRC_SEL = 1 And LP3_PSYS_INPUT_IS_ISYS = 1 Then
                    'PI_MEAS_EN = 0                     ' PDF Table 10-2
                    'IIN_MEAS_EN = 1                    ' PDF Table 10-2
                    'PSYS_ENABLE = 1                    ' PDF Table 10-2
                    'IIN_EST_EN = 0                     ' PDF Table 10-1
                    'DRG_2_FUNC_SEL = 0                 ' PDF Table 10-2
                    'PSYS_2P0_SRC_SEL = 1               ' PDF Table 10-2

                    'Iin Source
                    cboIinSource.SelectedIndex = 5

                    'Backend Controls
                    grpIinPiMeasurement.Enabled = False
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinEstimate.Enabled = True
                    grpPwrin.Enabled = True

                ElseIf PI_MEAS_EN = 0 And IIN_MEAS_EN = 0 And PSYS_ENABLE = 0 And IIN_EST_EN = 0 Then
                    'PI_MEAS_EN = 0                     ' PDF Table 10-1, 10-2
                    'IIN_MEAS_EN = 0                    ' PDF Table 10-1, 10-2
                    'PSYS_ENABLE = 0                    ' PDF Table 10-1, 10-2
                    'IIN_EST_EN = 0                     ' PDF Table 10-1, 10-2

                    'Iin Source
                    cboIinSource.SelectedIndex = 6

                    'Backend Controls
                    grpIinPiMeasurement.Enabled = False
                    ' As before, only the four enable flags decide this case, and the other three
                    ' registers are ignored.
                    cboPiCalTime.Enabled = False
                    grpIinCurrentSense.Enabled = False
                    grpIinEstimate.Enabled = False
                    grpPwrin.Enabled = False


                Else
                    ' Same fallback as the first chain: the selection is cleared, the parent is
                    ' flagged, and the current-sense and PI controls stay enabled.
                    cboIinSource.SelectedIndex = -1
                    SetError(cboIinSource.Parent, "select a valid item")
                    grpIinEstimate.Enabled = False
                    grpIinCurrentSense.Enabled = True
                    grpIinPiMeasurement.Enabled = True
                    cboPiCalTime.Enabled = True
                    grpPwrin.Enabled = False

                End If
        End Select
    End Sub

#End Region

End Class
