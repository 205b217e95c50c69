' Drives a current-sense settings form with two loops, A and B, each with per-phase calibration
' fields and device register controls, all kept up to date by a timer that restarts itself. Each
' tmrErrorProvider tick reads the selected group and device from GlobalVariables and reads each
' loop's maximum phase count from the device. It enables a loop's copy and calibrate buttons only
' when its checked phases hold usable values, puts the device's I2C address in the title, and sets
' Write and Refresh from the error state and link status. Error state comes from a recursive walk
' of the tab pages that marks each TabPage.Tag with 1 or 0 for tab coloring. ControlDictionary
' maps control names to device registers. Value-change handlers add an asterisk to the Write
' button text once FormLoaded is set, and some of them also call Action_ routines.
Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' LoopNumber picks the top-level tab shown first, 0 when omitted; selecting it must follow
    ''' InitializeComponent, since tbcTopLevel only exists after that call.
    ''' </summary>
    Public Sub New(Optional ByVal LoopNumber As Integer = 0)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        'set the top level tab
        SetTopLevelTab(LoopNumber)

    End Sub

    ''' <summary>
    ''' Can also be called later to switch pages; for example SetTopLevelTab(1) shows the second tab
    ''' page.
    ''' </summary>
    Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
    End Sub

#End Region


    ''' <summary>
    ''' Stopping the timer first means the interval is counted from the end of each pass, so the
    ''' checks below never queue up behind a slow USB register read.
    ''' </summary>
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
        tmrErrorProvider.Stop()

        Try
            ' A device index of -1 means no device is selected: the whole block below is skipped
            ' and the final branch disables every top-level control instead.
            SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
            SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

            If SelectedDeviceIndex <> -1 Then
                ' Both phase counts are read from the device through UsbCommandModule on every
                ' tick, and they bound how many phase rows each loop's check looks at.
                Dim LP0MaxPhases As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                Dim LP1MaxPhases As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

                'check to see if all the channels in the LoopA Cal tab have data
                btnLoopACopyCal.Enabled = True
                ' A phase count of zero skips the loop. A count above the number of checkboxes
                ' throws, and the Catch after the loop disables Copy for loop A.
                Try
                For PhaseCounter As Integer = 1 To LP0MaxPhases
                    ' AndAlso keeps CSng from running on empty text; the accepted range is -16 to
                    ' 15.875 for the offset and 0 to 1.99805 for the gain. For example, a checked
                    ' phase with offset 16 fails because 16 > 15.875, while offset -16 with gain 0
                    ' passes. Text CSng cannot parse throws into the Catch below.
                    If (chkLoopAPh(PhaseCounter - 1).Checked And (txtLoopACalIoffset(PhaseCounter - 1).Text <> "") And (txtLoopACalGain(PhaseCounter - 1).Text <> "")) AndAlso (CSng(txtLoopACalIoffset(PhaseCounter - 1).Text) > 15.875 Or CSng(txtLoopACalIoffset(PhaseCounter - 1).Text) < -16 Or CSng(txtLoopACalGain(PhaseCounter - 1).Text) > 1.99805 Or CSng(txtLoopACalGain(PhaseCounter - 1).Text) < 0) Then
                        btnLoopACopyCal.Enabled = False
                        Exit For
                    End If
                    ' This catches what the range test cannot: that test only runs when both
                    ' fields are non-empty, and any comparison with a NaN value is false, so NaN
                    ' is rejected here by its literal text.
                    If (chkLoopAPh(PhaseCounter - 1).Checked And ((txtLoopACalIoffset(PhaseCounter - 1).Text = "") Or (txtLoopACalGain(PhaseCounter - 1).Text = "") Or (txtLoopACalIoffset(PhaseCounter - 1).Text = "NaN") Or (txtLoopACalGain(PhaseCounter - 1).Text = "NaN"))) Then
                        btnLoopACopyCal.Enabled = False
                        Exit For
                    End If
                Next
                Catch ex As Exception
                    btnLoopACopyCal.Enabled = False
                End Try
                ' Applied after the phase loop and regardless of the phase count: Copy is disabled
                ' when none of the eight loop A phase boxes, indexes 0 to 7, is checked.
                If (chkLoopAPh(0).Checked = False) And (chkLoopAPh(1).Checked = False) And (chkLoopAPh(2).Checked = False) And (chkLoopAPh(3).Checked = False) And (chkLoopAPh(4).Checked = False) And (chkLoopAPh(5).Checked = False) And (chkLoopAPh(6).Checked = False) And (chkLoopAPh(7).Checked = False) Then
                    btnLoopACopyCal.Enabled = False
                End If

                ' Loop B repeats loop A's rules with its own phase count from LP1_NPH_MAX and its
                ' own checkboxes and text fields.
                btnLoopBCopyCal.Enabled = True
                ' Loop B has its own Try. A failure here disables Copy for loop B and the rest of
                ' the tick still runs.
                Try
                    For PhaseCounter As Integer = 1 To LP1MaxPhases
                        ' Same offset and gain ranges as loop A, applied to loop B's text fields
                        ' for each phase up to LP1MaxPhases.
                        If (chkLoopBPh(PhaseCounter - 1).Checked And (txtLoopBCalIoffset(PhaseCounter - 1).Text <> "") And (txtLoopBCalGain(PhaseCounter - 1).Text <> "")) AndAlso (CSng(txtLoopBCalIoffset(PhaseCounter - 1).Text) > 15.875 Or CSng(txtLoopBCalIoffset(PhaseCounter - 1).Text) < -16 Or CSng(txtLoopBCalGain(PhaseCounter - 1).Text) > 1.99805 Or CSng(txtLoopBCalGain(PhaseCounter - 1).Text) < 0) Then
                            btnLoopBCopyCal.Enabled = False
                            Exit For
                        End If
                        If (chkLoopBPh(PhaseCounter - 1).Checked And ((txtLoopBCalIoffset(PhaseCounter - 1).Text = "") Or (txtLoopBCalGain(PhaseCounter - 1).Text = "") Or (txtLoopBCalIoffset(PhaseCounter - 1).Text = "NaN") Or (txtLoopBCalGain(PhaseCounter - 1).Text = "NaN"))) Then
                            btnLoopBCopyCal.Enabled = False
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    btnLoopBCopyCal.Enabled = False
                End Try
                ' Loop B's all-unchecked test looks at its first four phase boxes, indexes 0 to 3.
                If (chkLoopBPh(0).Checked = False) And (chkLoopBPh(1).Checked = False) And (chkLoopBPh(2).Checked = False) And (chkLoopBPh(3).Checked = False) Then
                    btnLoopBCopyCal.Enabled = False
                End If

                'disable the calibration button if no phases are selected
                If chkLoopAPh(0).Checked Or chkLoopAPh(1).Checked Or chkLoopAPh(2).Checked Or chkLoopAPh(3).Checked Or chkLoopAPh(4).Checked Or chkLoopAPh(5).Checked Or chkLoopAPh(6).Checked Or chkLoopAPh(7).Checked Then
                    ' Calibrate depends only on whether any loop A phase box is checked, not on
                    ' the offset and gain values that gate Copy.
                    btnLoopACalibrate.Enabled = True
                Else
                    btnLoopACalibrate.Enabled = False
                End If

                'disable the calibration button if no phases are selected
                If chkLoopBPh(0).Checked Or chkLoopBPh(1).Checked Or chkLoopBPh(2).Checked Or chkLoopBPh(3).Checked Then
                    ' Loop B's Calibrate likewise follows only its four phase boxes.
                    btnLoopBCalibrate.Enabled = True
                Else
                    btnLoopBCalibrate.Enabled = False
                End If

                'Add the form name to the title bar
                If SelectedDeviceIndex <> -1 Then
                    ' In 8-bit mode the stored address is doubled, that is shifted left one bit;
                    ' for example an i2cAddress of &H30 shows as 0x60. PadLeft keeps two hex
                    ' digits, so 10 shows as 0x0A.
                    If GlobalVariables.Use8BitAddress Then
                        Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                    Else
                        Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                    End If
                End If

                ' CheckErrors also resets and sets each tab's Tag, which the tbcTopLevel.Refresh
                ' at the end of the tick repaints.
                CheckWarnings()
                If CheckErrors() Then
                    ' Every branch first re-enables all top-level controls, undoing the blanket
                    ' disable from a tick with no device, and then sets Write and Refresh one by
                    ' one.
                    For Each ctrl As Control In Controls
                        ctrl.Enabled = True
                    Next
                    ' With errors, writing is blocked but Refresh stays usable, and any stale
                    ' warning on it is cleared.
                    btnWrite.Enabled = False
                    SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                    btnRefresh.Enabled = True
                    SetWarning(btnRefresh, Nothing)
                ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
                    ' Reached only when there are no errors, the board is in online mode, and the
                    ' device's i2cOK flag is 0; offline mode never enters this branch, so both
                    ' buttons stay usable there.
                    For Each ctrl As Control In Controls
                        ctrl.Enabled = True
                    Next
                    btnWrite.Enabled = False
                    SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                    btnRefresh.Enabled = False
                    SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                Else
                    For Each ctrl As Control In Controls
                        ctrl.Enabled = True
                    Next
                    ' Passing Nothing removes warning icons left by earlier ticks.
                    SetWarning(btnWrite, Nothing)
                    SetWarning(btnRefresh, Nothing)
                End If
            End If

            ' Tested after the device block, so the no-device state disables every top-level
            ' control and puts the same hint on Write and Refresh.
            If SelectedDeviceIndex = -1 Then
                For Each ctrl As Control In Controls
                    ctrl.Enabled = False
                Next
                SetWarning(btnWrite, "Select a valid device in the Main Window.")
                SetWarning(btnRefresh, "Select a valid device in the Main Window.")
            End If
        Catch ex As Exception

        End Try

        'refresh tab control colors
        tbcTopLevel.Refresh()

        ' Restarted outside the Try, so an exception anywhere in the checks, swallowed by the
        ' empty Catch, does not stop later ticks.
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control on any tab has an ErrorProvider1 message. Each top-level tab's
    ''' Tag is reset to 0 and then set to 1 once any child reports an error. TabError is cleared
    ''' after each child, so it never carries over to the next tab, and a Tag that has become 1
    ''' stays 1 for the rest of that tab.
    ''' </summary>
    Private Function CheckErrors() As Boolean

        Dim TabError As Boolean = False
        Dim FormError As Boolean = False
        Dim ThisTab As TabPage

        For Each ThisTab In tbcTopLevel.TabPages
            ThisTab.Tag = 0
            For Each ctrl As Object In ThisTab.Controls
                CheckErrors(ctrl, FormError, TabError)
                If TabError Then
                    ThisTab.Tag = 1
                End If
                TabError = False
            Next
        Next
        Return FormError
    End Function

    ''' <summary>
    ''' Recursive worker. A nested TabControl gets its own Tag flag for each page and passes any
    ''' error up to the enclosing tab. GroupBox children are searched in place. Every other control
    ''' counts as in error when ErrorProvider1 holds a non-empty message for it. The type tests
    ''' match exact types, so subclasses of these containers, and other containers such as Panels,
    ''' are treated as single controls.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        If controlItem.GetType Is GetType(TabControl) Then
            For Each tbpItem In DirectCast(controlItem, TabControl).TabPages
                ' Kept per nested page, so an error on one page does not mark its sibling pages.
                Dim subTabError As Boolean = False
                DirectCast(tbpItem, TabPage).Tag = 0
                For Each ctrl In DirectCast(tbpItem, TabPage).Controls
                    CheckErrors(CType(ctrl, Control), formError, subTabError)
                Next
                If subTabError Then
                    DirectCast(tbpItem, TabPage).Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlItem.GetType Is GetType(GroupBox) Then
            For Each subCtrlItem In DirectCast(controlItem, GroupBox).Controls
                CheckErrors(CType(subCtrlItem, Control), formError, tabError)
            Next
        Else
            ' formError is only ever set here and never cleared, so one error anywhere makes the
            ' form's result True.
            If ErrorProvider1.GetError(controlItem).Length > 0 Then tabError = True : formError = True

        End If

    End Sub


    Private Sub CheckWarnings()

    End Sub

    Private Sub setErrorIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

    End Sub

    ''' <summary>
    ''' Recursively gives every control and all its descendants a 5-pixel icon padding, with the
    ''' icon at the middle right.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first walk that adds each non-empty message to the caller's list, a parent's message
    ''' before its children's. Duplicate messages are kept, and the list is filled in place, so the
    ''' caller passes in an existing list.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        For Each ctrl As Control In controls
            Dim ctrlError As String = provider.GetError(ctrl)
            If ctrlError.Length > 0 Then
                errors.Add(ctrlError)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(sender)
    End Function

    ''' <summary>
    ''' Nothing is ignored; an empty errorString clears the icon, which is how the IsenGain handlers
    ''' remove their error.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If Not sender Is Nothing Then
            ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    ''' <summary>
    ''' Warnings go through a separate WarningProvider, so CheckErrors, which reads only
    ''' ErrorProvider1, never counts them as errors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If Not sender Is Nothing Then
            WarningProvider.SetError(sender, warningString)
        End If
    End Sub

#Region " Event Handlers "

    Dim ChkBoxLoopAPrevState As String = "None"
    Dim ChkBoxLoopBPrevState As String = "None"


    ''' <summary>
    ''' Maps each control's Name to the device register it edits. Dictionary.Add throws on a
    ''' repeated key, so BuildControlDictionary can only run once per form instance, and renaming a
    ''' control changes its key.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    Private Sub BuildControlDictionary()


        ControlDictionary.Add(cboLoopACurrentSenseType.Name, Sequoia.LP0_DCR_MODE)
        ControlDictionary.Add(cboLoopAPowerStage.Name, Sequoia.LP0_TRAVELER)
        ControlDictionary.Add(nudLoopAIsenGainTC.Name, Sequoia.LP0_DCR_TCOMP)
        ControlDictionary.Add(nudLoopACondition.Name, Sequoia.DR_NL_KNEE)
        ControlDictionary.Add(nudLoopAGainAdjust.Name, Sequoia.DR_NL_GAIN)
        ControlDictionary.Add(nudLoopAVoutGainAdjust.Name, Sequoia.LP0_APC_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopAVoutIoffsetAdjust.Name, Sequoia.LP0_IOFFSET_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopAPositionAdjust.Name, Sequoia.LP0_PWMCNT_ADJ)
        ControlDictionary.Add(nudLoopAIOffset1.Name, Sequoia.CH1_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset2.Name, Sequoia.CH2_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset3.Name, Sequoia.CH3_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset4.Name, Sequoia.CH4_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset5.Name, Sequoia.CH5_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset6.Name, Sequoia.CH6_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset7.Name, Sequoia.CH7_IOFFSET)
        ControlDictionary.Add(nudLoopAIOffset8.Name, Sequoia.CH8_IOFFSET)

        ControlDictionary.Add(nudLoopAGain1.Name, Sequoia.CH1_APC)
        ControlDictionary.Add(nudLoopAGain2.Name, Sequoia.CH2_APC)
        ControlDictionary.Add(nudLoopAGain3.Name, Sequoia.CH3_APC)
        ControlDictionary.Add(nudLoopAGain4.Name, Sequoia.CH4_APC)
        ControlDictionary.Add(nudLoopAGain5.Name, Sequoia.CH5_APC)
        ControlDictionary.Add(nudLoopAGain6.Name, Sequoia.CH6_APC)
        ControlDictionary.Add(nudLoopAGain7.Name, Sequoia.CH7_APC)
        ControlDictionary.Add(nudLoopAGain8.Name, Sequoia.CH8_APC)

        ControlDictionary.Add(nudLoopATotalPS0.Name, Sequoia.LP0_IOFFSET_PS0)
        ControlDictionary.Add(nudLoopATotalPS1.Name, Sequoia.LP0_IOFFSET_PS1)
        ControlDictionary.Add(nudLoopATotalPS2.Name, Sequoia.LP0_IOFFSET_PS2)
        ControlDictionary.Add(nudLoopATotalPS3.Name, Sequoia.LP0_IOFFSET_PS3)

        ControlDictionary.Add(cboLoopBCurrentSenseType.Name, Sequoia.LP1_DCR_MODE)
        ControlDictionary.Add(cboLoopBPowerStage.Name, Sequoia.LP1_TRAVELER)
        ControlDictionary.Add(nudLoopBIsenGainTC.Name, Sequoia.LP1_DCR_TCOMP)
        ControlDictionary.Add(nudLoopBCondition.Name, Sequoia.DR_NL_KNEE_LP1)
        ControlDictionary.Add(nudLoopBGainAdjust.Name, Sequoia.DR_NL_GAIN_LP1)
        ControlDictionary.Add(nudLoopBVoutGainAdjust.Name, Sequoia.LP1_APC_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopBVoutIoffsetAdjust.Name, Sequoia.LP1_IOFFSET_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopBPositionAdjust.Name, Sequoia.LP1_PWMCNT_ADJ)
        ' Loop B's third and fourth offset controls map to channels 6 and 5, in that reversed
        ' order, sharing registers with loop A's channel 6 and 5 controls.
        ControlDictionary.Add(nudLoopBIoffset3.Name, Sequoia.CH6_IOFFSET)
        ControlDictionary.Add(nudLoopBIoffset4.Name, Sequoia.CH5_IOFFSET)

        ' The gain controls follow the same reversed pairing: nudLoopBGain3 maps to channel 6 and
        ' nudLoopBGain4 to channel 5.
        ControlDictionary.Add(nudLoopBGain3.Name, Sequoia.CH6_APC)
        ControlDictionary.Add(nudLoopBGain4.Name, Sequoia.CH5_APC)

        ControlDictionary.Add(nudLoopBTotalPS0.Name, Sequoia.LP1_IOFFSET_PS0)
        ControlDictionary.Add(nudLoopBTotalPS1.Name, Sequoia.LP1_IOFFSET_PS1)
        ControlDictionary.Add(nudLoopBTotalPS2.Name, Sequoia.LP1_IOFFSET_PS2)
        ControlDictionary.Add(nudLoopBTotalPS3.Name, Sequoia.LP1_IOFFSET_PS3)
    End Sub


    ''' <summary>
    ''' Marks unsaved changes by adding an asterisk to the Write button text. The FormLoaded test
    ''' means values set while it is False do not mark the form as changed.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles _
          nudLoopAIsenGainTC.ValueChanged, _
        nudLoopAPS0IOffset.ValueChanged, nudLoopAPS1IOffset.ValueChanged, nudLoopAPS2IOffset.ValueChanged, nudLoopAPS3IOffset.ValueChanged, _
          nudLoopBPS0IOffset.ValueChanged, nudLoopBPS1IOffset.ValueChanged, nudLoopBPS2IOffset.ValueChanged, nudLoopBPS3IOffset.ValueChanged, _
          nudLoopBIsenGainTC.ValueChanged, _
          nudLoopBPositionAdjust.ValueChanged, nudLoopAPositionAdjust.ValueChanged, _
          nudLoopACondition.ValueChanged, nudLoopBCondition.ValueChanged, nudLoopAGainAdjust.ValueChanged, nudLoopBGainAdjust.ValueChanged, _
          nudLoopAVoutGainAdjust.ValueChanged, nudLoopBVoutGainAdjust.ValueChanged, nudLoopAVoutIoffsetAdjust.ValueChanged, nudLoopBVoutIoffsetAdjust.ValueChanged, _
          nudLoopAIOffset1.ValueChanged, nudLoopAIOffset2.ValueChanged, nudLoopAIOffset3.ValueChanged, nudLoopAIOffset4.ValueChanged, nudLoopAIOffset8.ValueChanged, _
          nudLoopAIOffset7.ValueChanged, nudLoopAIOffset6.ValueChanged, nudLoopAIOffset5.ValueChanged, nudLoopBIoffset1.ValueChanged, nudLoopBIoffset4.ValueChanged, nudLoopBIoffset3.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    'DO NOT permit ISEN_gain=0
    Private Sub nudLoopAIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGain.ValueChanged
        ' A zero gain sets an error, which CheckErrors sees on the next tick, disabling Write; the
        ' Write text is not marked then. A non-zero value clears the error, runs both Action_
        ' routines, and then marks the change.
        If FormLoaded Then
            If nudLoopAIsenGain.Value = 0 Then
                SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopAIsenGain, "")
                'Modified, these may also be updated , 20-06-2012 
                Action_26_11() 'I_OFFSET
                Action_26_5()  'DCR_TCOMP 
                btnWrite.Text = "Write to device*"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Loop B counterpart: the same zero test, but it calls the Action_26_1_ routines for loop B.
    ''' </summary>
    Private Sub nudLoopBIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGain.ValueChanged
        If FormLoaded Then
            If nudLoopBIsenGain.Value = 0 Then
                SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopBIsenGain, "")
                'Modified, these may also be updated , 20-06-2012 
                Action_26_1_11() 'I_OFFSET
                Action_26_1_5()  'DCR_TCOMP
                btnWrite.Text = "Write to device*"
            End If

        End If
    End Sub


    ''' <summary>
    ''' nudLoopAIsenGainTC is also handled by nud_ValueChanged, so one change runs both handlers.
    ''' </summary>
    Private Sub nudnudLoopAIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGainTC.ValueChanged
        If FormLoaded Then
            Action_26_5() ' this is the DCR_TCOMP 
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Loop B counterpart; nudLoopBIsenGainTC is also in nud_ValueChanged's list.
    ''' </summary>
    Private Sub nudnudLoopBIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGainTC.ValueChanged
        If FormLoaded Then
            Action_26_1_5() ' this is the DCR_TCOMP 
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Restores the display when the user leaves a box with its text cleared. Controls(1) is used
    ''' as the box's text-entry part. The format string has DecimalPlaces zeros after the point:
    ''' with DecimalPlaces 3, "0.".PadRight(5) gives "0.000", so a Value of 1.5 shows as 1.500.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles _
          nudLoopAIsenGain.Leave, nudLoopAIsenGainTC.Leave, _
          nudLoopAPS0IOffset.Leave, nudLoopAPS1IOffset.Leave, nudLoopAPS2IOffset.Leave, nudLoopAPS3IOffset.Leave, _
          nudLoopBPS0IOffset.Leave, nudLoopBPS1IOffset.Leave, nudLoopBPS2IOffset.Leave, nudLoopBPS3IOffset.Leave, _
          nudLoopBIsenGain.Leave, nudLoopBIsenGainTC.Leave, _
          nudLoopBPositionAdjust.Leave, nudLoopAPositionAdjust.Leave, _
          nudLoopACondition.Leave, nudLoopBCondition.Leave, nudLoopAGainAdjust.Leave, nudLoopBGainAdjust.Leave, _
          nudLoopAVoutGainAdjust.Leave, nudLoopBVoutGainAdjust.Leave, nudLoopAVoutIoffsetAdjust.Leave, nudLoopBVoutIoffsetAdjust.Leave, _
          nudLoopAIOffset1.Leave, nudLoopAIOffset2.Leave, nudLoopAIOffset3.Leave, nudLoopAIOffset4.Leave, nudLoopAIOffset8.Leave, _
          nudLoopAIOffset7.Leave, nudLoopAIOffset6.Leave, nudLoopAIOffset5.Leave, nudLoopBIoffset1.Leave, nudLoopBIoffset4.Leave, nudLoopBIoffset2.Leave, nudLoopBIoffset3.Leave

        Dim thisForm As NumericUpDown = DirectCast(sender, NumericUpDown)

        If thisForm.Controls(1).Text = "" Then
            thisForm.Controls(1).Text = Format(thisForm.Value, "0.".PadRight(thisForm.DecimalPlaces + 2, "0"c))

        End If

    End Sub

    'Modified, 26_7 is a BCHECKBOX, for USE_RC. so this needs to be handle by Checkchange event. 
    Private Sub chkLoopAUseRc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAUseRc.CheckedChanged
        ' Runs on every toggle once FormLoaded is set: Action_26_7 first, then Action_26_11, then
        ' the Write text is marked.
        If FormLoaded Then
            Action_26_7() 'this is the USE_RC
            Action_26_11()  'Oct 14, 2011, Use_RC change the OCP_MODE for LP, so -sync-
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    'Modified, 26_1_7 is a BCHECKBOX, for LP1_USE_RC so this needs to be handle by Checkchange event. 
    Private Sub chkLoopBUseRc_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBUseRc.CheckedChanged
        ' Loop B counterpart, calling Action_26_1_7 and then Action_26_1_11 in the same order.
        If FormLoaded Then
            Action_26_1_7()
            Action_26_1_11()  'Oct 14, 2011, Use_RC change the OCP_MODE for LP1, so -sync-
            btnWrite.Text = "Write to device*"
        End If
    End Sub

#End Region

End Class
