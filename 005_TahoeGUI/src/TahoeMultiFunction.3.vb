' Keeps this device-configuration form's controls in step with the selected device and with one
' another. Error and warning icons come from two ErrorProviders, and the recursive helpers walk
' the nested control tree to pad, clear, collect or test those messages. Combo box names are
' mapped to register constants from Tahoe in ControlDictionary. The change handlers adjust which
' dependent controls are enabled and add an asterisk to btnWrite's caption to show unwritten
' edits. RefreshForm reloads the selected group and device indexes and enables sections by part
' number and loop B availability. Most handlers do nothing until FormLoaded is true, so filling
' the controls during load does not mark the form as changed.
Partial Public Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

#Region "Form validation, icon padding, clearing and setting icons"

    ''' <summary>
    ''' Walks the tree recursively, matching the exact runtime type. A Panel, or a subclass of the
    ''' three listed types, goes to Case Else, so only its own error is checked and its children are
    ''' not visited. formError and tabError are only ever set to True, never reset, so the caller
    ''' must pass them in as False.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)

        Select Case controlItem.GetType
            Case GetType(TabControl)
                For Each thisTab As TabPage In DirectCast(controlItem, TabControl).TabPages
                    ' Each tab gets a fresh flag so that its Tag reflects only its own controls.
                    ' Any tab with an error still raises the caller's tabError.
                    Dim tabLevelError As Boolean = False
                    ' Resetting Tag to 0 before the scan clears an error mark left by an earlier
                    ' check.
                    thisTab.Tag = 0
                    For Each item As Control In thisTab.Controls
                        CheckErrors(item, formError, tabLevelError)
                    Next
                    If tabLevelError Then
                        thisTab.Tag = 1
                        tabError = True
                    End If
                Next
            Case GetType(TabPage)
                For Each item As Control In DirectCast(controlItem, TabPage).Controls
                    CheckErrors(item, formError, tabError)
                Next
            Case GetType(GroupBox)
                For Each item As Control In DirectCast(controlItem, GroupBox).Controls
                    CheckErrors(item, formError, tabError)
                Next
            Case Else
                ' An empty string from GetError means no error is set. Warnings live on
                ' WarningProvider and are not counted here.
                If ErrorProvider1.GetError(controlItem).Length > 0 Then
                    tabError = True
                    formError = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Recurses through every descendant, so nested controls get the same 5-pixel, middle-right
    ''' icon placement as top-level ones.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctrl As Control In controls
            Provider.SetIconPadding(ctrl, 5)
            Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctrl.Controls)
        Next
    End Sub


    ''' <summary>
    ''' Setting an empty message removes the icon from both providers. DoEvents runs once per
    ''' control, so pending UI events, including other handlers, can run partway through a recursive
    ''' clear.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)

        SetError(targetControl, "")
        SetWarning(targetControl, "")
        Application.DoEvents()

        If clearChildren Then
            If targetControl.HasChildren Then
                For Each item As Control In targetControl.Controls
                    ClearMessages(item, clearChildren)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends to the caller's list without clearing it, depth first, with each parent's message
    ''' before its children's.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        Dim str As String
        For Each ctrl As Control In controls
            str = provider.GetError(ctrl)
            If str.Length > 0 Then
                errors.Add(str)
            End If
            ErrorProviderErrorsList(provider, ctrl.Controls, errors)
        Next
    End Sub

    Private Function GetError(ByVal sender As Object) As String
        ' CType throws InvalidCastException if sender is not a Control. The same holds for
        ' SetError and SetWarning.
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function

    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings use a separate provider, so they can be shown and cleared without affecting the
        ' errors that CheckErrors counts.
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub

#End Region


    ''' <summary>
    ''' Keys are control Name strings and values are register constants, so a handler can look up a
    ''' register from sender's name.
    ''' </summary>
    Private Sub BuildControlDictionary()

        'Function control register mappings
        ControlDictionary.Add(cboBVRREADYFunction.Name, Tahoe.GP0_PAD_SEL)
        ControlDictionary.Add(cboBVRREADYPolarity.Name, Tahoe.GP0_FLIP)
        ControlDictionary.Add(cboBVRREADYDrive.Name, Tahoe.GP0_DRIVE_EN)

        ControlDictionary.Add(cboBVRENFunction.Name, Tahoe.GP1_PAD_SEL)
        ControlDictionary.Add(cboBVRENPolarity.Name, Tahoe.GP1_FLIP)
        ControlDictionary.Add(cboBVRENDrive.Name, Tahoe.GP1_DRIVE_EN)

        ControlDictionary.Add(cboVRENSelectionLoopA.Name, Tahoe.LP0_VR_EN_SEL)


        ControlDictionary.Add(cboFAULT2Function.Name, Tahoe.FAULT2_PAD_SEL)
        ControlDictionary.Add(cboFAULT2Polarity.Name, Tahoe.FAULT2_FLIP)
        ControlDictionary.Add(cboFAULT2Drive.Name, Tahoe.FAULT2_DRIVE_EN)

        ControlDictionary.Add(cboFAULT1Function.Name, Tahoe.FAULT1_PAD_SEL)
        ControlDictionary.Add(cboFAULT1Polarity.Name, Tahoe.FAULT1_FLIP)
        ControlDictionary.Add(cboFAULT1Drive.Name, Tahoe.FAULT1_DRIVE_EN)

        ControlDictionary.Add(cboIMONFunction.Name, Tahoe.IMON_PAD_SEL)
        ControlDictionary.Add(cboIMONPolarity.Name, Tahoe.IMON_FLIP)
        ControlDictionary.Add(cboIMONDrive.Name, Tahoe.IMON_DRIVE_EN)

        ControlDictionary.Add(cboPINALERTFunction.Name, Tahoe.PIN_ALERT_PAD_SEL)
        ControlDictionary.Add(cboPINALERTPolarity.Name, Tahoe.PIN_ALERT_FLIP)
        ControlDictionary.Add(cboPINALERTDrive.Name, Tahoe.PIN_ALERT_DRIVE_EN)

        'Fault persistence registers are here, but could go elsewhere?
        ControlDictionary.Add(cboFault1Persistence.Name, Tahoe.FAULT1_SEL)
        ControlDictionary.Add(cboFault2Persistence.Name, Tahoe.FAULT2_SEL)

    End Sub

    Private Sub lstFaultSignalMapping_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFault2SignalMapping.SelectedIndexChanged, lstFault1SignalMapping.SelectedIndexChanged

        ' Only marks unwritten changes; the list selection is not validated here.
        btnWrite.Text = "Write to device*"

    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBVRREADYDrive.SelectedIndexChanged, cboBVRREADYPolarity.SelectedIndexChanged, cboBVRREADYFunction.SelectedIndexChanged, _
                                                                                                     cboBVRENDrive.SelectedIndexChanged, cboBVRENPolarity.SelectedIndexChanged, cboBVRENFunction.SelectedIndexChanged, _
                                                                                                     cboVRENSelectionLoopB.SelectedIndexChanged, cboVRENSelectionLoopA.SelectedIndexChanged, _
                                                                                                     cboFAULT1Drive.SelectedIndexChanged, cboFAULT1Polarity.SelectedIndexChanged, cboFAULT1Function.SelectedIndexChanged, _
                                                                                                     cboFAULT2Drive.SelectedIndexChanged, cboFAULT2Polarity.SelectedIndexChanged, cboFAULT2Function.SelectedIndexChanged, _
                                                                                                     cboIMONDrive.SelectedIndexChanged, cboIMONPolarity.SelectedIndexChanged, cboIMONFunction.SelectedIndexChanged, _
                                                                                                     cboPINALERTDrive.SelectedIndexChanged, cboPINALERTPolarity.SelectedIndexChanged, cboPINALERTFunction.SelectedIndexChanged, _
                                                                                                     cboFault2Persistence.SelectedIndexChanged, cboFault1Persistence.SelectedIndexChanged

        Dim msg As String = ""

        Dim thisCbo As ComboBox

        ' Ignores changes made while the form is still being populated, so loading does not flag
        ' errors or mark the form as changed.
        If FormLoaded Then

            thisCbo = CType(sender, ComboBox)
            'Ensure we always have a valid item selected
            If thisCbo.SelectedIndex = -1 Then
                msg = "Select a valid item"
            Else
                msg = ""
            End If
            SetError(thisCbo, msg)

            ' Runs on every handled change, before any of the per-control cases below.
            grpLPMOutputSelection.Enabled = False

            Select Case thisCbo.Name

                Case cboBVRREADYFunction.Name

                    grpLPMOutputSelection.Enabled = False

                    ' Index 0 disables polarity and drive; any other index enables them. For
                    ' example, index 2 enables both.
                    If cboBVRREADYFunction.SelectedIndex = 0 Then
                        cboBVRREADYPolarity.Enabled = False
                        cboBVRREADYDrive.Enabled = False
                    Else
                        cboBVRREADYPolarity.Enabled = True
                        cboBVRREADYDrive.Enabled = True
                    End If
                    ' This combo calls CheckLoopBVREN after setting enablement, while the BVREN
                    ' and FAULT cases call it first.
                    CheckLoopBVREN()

                Case cboBVRENFunction.Name

                    CheckLoopBVREN()

                    If cboBVRENFunction.SelectedIndex = 0 Then
                        cboBVRENPolarity.Enabled = False
                        cboBVRENDrive.Enabled = False
                    Else
                        cboBVRENPolarity.Enabled = True
                        cboBVRENDrive.Enabled = True
                    End If

                Case cboFAULT1Function.Name
                    CheckLoopBVREN()
                    If cboFAULT1Function.SelectedIndex = 0 Then
                        cboFAULT1Polarity.Enabled = False
                        cboFAULT1Drive.Enabled = False
                    Else
                        cboFAULT1Polarity.Enabled = True
                        cboFAULT1Drive.Enabled = True
                    End If

                Case cboFAULT2Function.Name

                    CheckLoopBVREN()

                    If cboFAULT2Function.SelectedIndex = 0 Then
                        cboFAULT2Polarity.Enabled = False
                        cboFAULT2Drive.Enabled = False
                    Else
                        cboFAULT2Polarity.Enabled = True
                        cboFAULT2Drive.Enabled = True
                    End If

                Case cboPINALERTFunction.Name

                    ' Here both index 0 and index 5 disable polarity and drive.
                    If cboPINALERTFunction.SelectedIndex = 0 Or cboPINALERTFunction.SelectedIndex = 5 Then
                        cboPINALERTPolarity.Enabled = False
                        cboPINALERTDrive.Enabled = False
                    Else
                        cboPINALERTPolarity.Enabled = True
                        cboPINALERTDrive.Enabled = True
                    End If

                Case cboIMONFunction.Name
                    ' Indices 0, 8 and 9 disable polarity and drive; every other index enables
                    ' them.
                    If cboIMONFunction.SelectedIndex = 0 Or cboIMONFunction.SelectedIndex = 8 Or cboIMONFunction.SelectedIndex = 9 Then
                        cboIMONPolarity.Enabled = False
                        cboIMONDrive.Enabled = False
                    Else
                        cboIMONPolarity.Enabled = True
                        cboIMONDrive.Enabled = True
                    End If

                ' Forces the matching function combo to index 1. If its index actually changes,
                ' its SelectedIndexChanged re-enters this handler, which runs that combo's case
                ' and Action38_2 before this call resumes. For example, loop B index 3 sets FAULT2
                ' to 1, which enables FAULT2 polarity and drive. Index 0 changes nothing. Loop A's
                ' combo has no case and only gets validation and the asterisk.
                Case cboVRENSelectionLoopB.Name
                    Select Case thisCbo.SelectedIndex
                        Case 1
                            cboBVRREADYFunction.SelectedIndex = 1
                        Case 2
                            cboBVRENFunction.SelectedIndex = 1
                        Case 3
                            cboFAULT2Function.SelectedIndex = 1
                        Case 4
                            cboFAULT1Function.SelectedIndex = 1
                    End Select

            End Select

            ' Called after every handled combo change, whichever case ran, once enablement has
            ' been updated.
            Action38_2()

            btnWrite.Text = "Write to device*"

        End If
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLPMLoopB.CheckedChanged, chkLPMLoopA.CheckedChanged, chkFault2LoopBSelected.CheckedChanged, chkFault2LoopASelected.CheckedChanged, chkFault1LoopBSelected.CheckedChanged, chkFault1LoopASelected.CheckedChanged

        If FormLoaded Then
            ' Checkbox changes do no validation; they only mark the form as having unwritten
            ' edits.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Copies the global selection into the form's indexes first, because everything below reads
    ''' the device through them.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        'Set it to new title
        If Use8BitAddress Then
            ' Doubling turns the 7-bit I2C address into its 8-bit form, and PadLeft keeps at least
            ' two hex digits. For example, address &H40 shows as 0x80, and address 5 shows as 0x0A
            ' here or 0x05 below.
            Text = "Multi Function" & " - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Text = "Multi Function" & " - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        'We can change which stuff is enabled here

        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber

            ' Each part number and its B-suffixed variant share one setting. A part number not
            ' listed keeps only the BVREN group enabled.
            Case "XDPE10280", "XDPE10280B"

                grpBVREN.Enabled = True
                grpPINALERT.Enabled = True
                grpFAULT2.Enabled = True
                grpFAULT1.Enabled = True

            Case "XDPE10281", "XDPE10281B"

                grpBVREN.Enabled = True
                grpPINALERT.Enabled = False
                grpFAULT2.Enabled = True
                grpFAULT1.Enabled = True

            Case "XDPE10250", "XDPE10250B"

                grpBVREN.Enabled = True
                grpPINALERT.Enabled = True

                grpFAULT2.Enabled = False
                grpFAULT1.Enabled = False

            Case "XDPE10251", "XDPE10251B"

                grpBVREN.Enabled = True
                grpPINALERT.Enabled = False
                grpFAULT2.Enabled = False
                grpFAULT1.Enabled = False

            Case Else

                grpBVREN.Enabled = True
                grpPINALERT.Enabled = False
                grpFAULT2.Enabled = False
                grpFAULT1.Enabled = False

        End Select

        ' A zero value disables every loop B control. Clearing the loop B combo's error matters
        ' because CheckErrors checks messages regardless of Enabled, so a leftover error would
        ' still block the form.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            chkLPMLoopB.Enabled = False
            chkFault1LoopBSelected.Enabled = False
            chkFault2LoopBSelected.Enabled = False
            cboVRENSelectionLoopB.Enabled = False
            SetError(cboVRENSelectionLoopB, "")
        Else
            chkLPMLoopB.Enabled = True
            chkFault1LoopBSelected.Enabled = True
            chkFault2LoopBSelected.Enabled = True
            cboVRENSelectionLoopB.Enabled = True
        End If

        'Enable / disable stuff
        For Each thisTab As TabPage In tbcTopLevel.TabPages
            For Each allControls As Control In thisTab.Controls
                ' Only enabled controls lying directly on a tab page go to the
                ' RefreshForm(Control) overload, so groups disabled above are skipped when they
                ' sit directly on a tab.
                If allControls.Enabled Then RefreshForm(allControls)
            Next
        Next

        ' Runs last, after part-number and loop B enablement have been settled.
        Action38_2()

    End Sub

End Class
