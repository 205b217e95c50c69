Imports TahoeGUI.UsbCommand

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Settings "

    ''' <summary>
    ''' Shared by the Vout menu item and toolbar button. This handler and the Intel SVID handler are
    ''' the only ones with MalibuR1 and MalibuR2 cases; every other dialog shows the unsupported
    ''' message for those families.
    ''' </summary>
    Private Sub tsmVoutSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmVoutSettings.Click, tsbVoutSettings.Click
        ' Everything below runs inside this Try: TerribleSpaghettiHack, the family lookup and the
        ' dialog helper. An exception from any of them ends the click with a message box and does
        ' not propagate out of the handler.
        Try
            ' This runs before the selection check, so it still runs when no device is selected.
            TerribleSpaghettiHack()
            ' A SelectedDeviceIndex of -1 means no device is selected, and the click then does
            ' nothing and shows no message. SelectedGroupIndex is used without its own check.
            If SelectedDeviceIndex <> -1 Then
                ' The dialog is chosen by matching the family string. A family that matches none
                ' of the cases falls to Case Else.
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    ' The Tahoe helpers shown further down keep one form per field and reuse it on
                    ' later clicks. Repeated clicks on the same device therefore do not open a
                    ' second copy of that dialog.
                    Case "Tahoe"
                        TahoeVoutSettings()
                    ' Select Case compares whole strings, not prefixes. "Sierra" and "SierraB" are
                    ' separate cases, so a device reporting "SierraB" is routed to the SierraB
                    ' dialog and not to this one.
                    Case "Sierra"
                        SierraVoutSettings()
                    Case "SierraB"
                        SierraBVoutSettings()
                    Case "Sequoia"
                        SequoiaVoutSettings()
                    Case "MalibuR1"
                        ' Malibu parts open an output settings dialog rather than a Vout one.
                        MalibuR1OutputSettings()
                    ' MalibuR2 calls its own output settings helper, separate from the MalibuR1
                    ' one just above.
                    Case "MalibuR2"
                        MalibuR2OutputSettings()
                    Case Else
                        ' Any family without a case here gets this message and no dialog opens.
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            ' Only ex.Message is shown, with nothing saying which step failed. Nothing is
            ' rethrown, so control returns to the form once the box is closed.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button has its own handler, separate from tsmOnOffSettings_Click. Both bodies
    ''' are identical, so a change to one must also be made in the other.
    ''' </summary>
    Private Sub tsbOnOffSettings_Click(sender As System.Object, e As System.EventArgs) Handles tsbOnOffSettings.Click
        ' The Try, selection check and family match mirror the Vout handler, but there are only
        ' four cases here. MalibuR1 and MalibuR2 therefore fall through to Case Else.
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' TahoeOnOffSettings builds its form with no constructor argument, while
                        ' the Vout helper passes 0.
                        TahoeOnOffSettings()
                    Case "Sierra"
                        SierraOnOffSettings()
                    Case "SierraB"
                        SierraBOnOffSettings()
                    Case "Sequoia"
                        SequoiaOnOffSettings()
                    ' An unmatched family, including both Malibu revisions, gets this message.
                    ' That keeps an unknown device from reaching a helper written for another
                    ' family.
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and the menu item. Four families are routed to current-sense
    ''' dialogs. A MalibuR1 or MalibuR2 device gets the unsupported message, and when nothing is
    ''' selected the click is ignored without any message.
    ''' </summary>
    Private Sub tsmCurrentSense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCurrentSense.Click, tsmCurrentSense.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' TahoeCurrentSense passes 0 to the TahoeCurrentSense constructor when it
                        ' has to build a new form.
                        TahoeCurrentSense()
                    Case "Sierra"
                        SierraCurrentSense()
                    Case "SierraB"
                        SierraBCurrentSense()
                    Case "Sequoia"
                        SequoiaCurrentSense()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and the menu item. Routing matches the current-sense handler;
    ''' only the helper each case calls is different.
    ''' </summary>
    Private Sub tsmTempSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbTempSettings.Click, tsmTempSettings.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' The Tahoe temperature form is built without arguments. Once it has been
                        ' closed and disposed, the next click builds a new instance rather than
                        ' restoring the old one.
                        TahoeTempSettings()
                    Case "Sierra"
                        SierraTempSettings()
                    Case "SierraB"
                        SierraBTempSettings()
                    Case "Sequoia"
                        SequoiaTempSettings()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is the menu counterpart of tsbOnOffSettings_Click and must be kept in step with it.
    ''' </summary>
    Private Sub tsmOnOffSettings_Click(sender As System.Object, e As System.EventArgs) Handles tsmOnOffSettings.Click
        Try
            TerribleSpaghettiHack()
            ' SelectedDeviceIndex is tested against -1 before the lookup, so Device(-1) is never
            ' indexed. SelectedGroupIndex has no test of its own, and any failure while indexing
            ' Board.Group ends at the Catch below.
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeOnOffSettings()
                    Case "Sierra"
                        SierraOnOffSettings()
                    Case "SierraB"
                        SierraBOnOffSettings()
                    Case "Sequoia"
                        SequoiaOnOffSettings()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region

#Region " Design Tool "
    ''' <summary>
    ''' Shared by the menu item and the toolbar button. For Tahoe, this opens the feedback loop form
    ''' through TahoeFeedbackLoop, which builds it with 0 and sets no tab. TahoeShowFeedbackLoop
    ''' further down is the path that picks a loop tab.
    ''' </summary>
    Private Sub tsmFeedbackLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFeedbackLoop.Click, tsbFeedbackLoop.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeFeedbackLoop()
                    Case "Sierra"
                        SierraFeedbackLoop()
                    Case "SierraB"
                        SierraBFeedbackLoop()
                    Case "Sequoia"
                        SequoiaFeedbackLoop()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as the feedback loop handler. TahoeNonlinearControl does not call
    ''' SetTabSelection, so an already-open form is only brought forward and its tab is not changed
    ''' here.
    ''' </summary>
    Private Sub tsmNonlinearControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNonlinearControl.Click, tsbNonlinearControl.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeNonlinearControl()
                    Case "Sierra"
                        SierraNonlinearControl()
                    Case "SierraB"
                        SierraBNonlinearControl()
                    Case "Sequoia"
                        SequoiaNonlinearControl()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Only the menu item is wired to this handler, so there is no toolbar button for current
    ''' balancing. Tahoe opens its dialog directly. The other families first read their
    ''' oversampling-rate registers to confirm that switching frequency has been set.
    ''' </summary>
    Private Sub tsmCurrentBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCurrentBalance.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' No oversampling-rate registers are read for Tahoe, so this family opens
                        ' its current balance dialog without the Fsw check the other three
                        ' families make.
                        TahoeCurrentBalance()
                    Case "Sierra"
                        ' Both loop rates are read from the selected device before the dialog is
                        ' opened.
                        Dim regSierraLP0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE)
                        ' Each read passes the same group and device indices used for the family
                        ' lookup, so the registers come from the device whose family was just
                        ' matched. Both reads finish before either value is tested.
                        Dim regSierraLP1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE)
                        ' For Sierra the guard is strict: if either loop rate is 0, the dialog is
                        ' refused. Both operands are already-read integers, so using Or rather
                        ' than OrElse changes nothing.
                        If regSierraLP0_OSRATE = 0 Or regSierraLP1_OSRATE = 0 Then
                            MsgBox("Please go to Phase and Frequency design tool to set Fsw")
                            ' Exit Try leaves the handler without opening the dialog, so the user
                            ' has to set Fsw in the Phase and Frequency tool first.
                            Exit Try
                        End If
                        ' This is reached only when both LP0_OSRATE and LP1_OSRATE are nonzero.
                        SierraCurrentBalance()
                    Case "SierraB"
                        ' SierraB also reads LP1_NPH_MAX, and that value decides whether the LP1
                        ' rate check applies.
                        Dim regSierraBLP0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)
                        Dim regSierraBLP1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)
                        ' All three registers are read before the test, even when LP0_OSRATE alone
                        ' would decide it. Each click on a SierraB device therefore makes three
                        ' reads whatever their values.
                        Dim regSierraBLP1_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
                        ' LP0_OSRATE must always be nonzero. LP1_OSRATE is checked only when
                        ' LP1_NPH_MAX is nonzero. For example, LP0=5, LP1=0, NPH_MAX=0
                        ' opens the dialog, while LP0=5, LP1=0, NPH_MAX=2 is refused.
                        If regSierraBLP0_OSRATE = 0 OrElse (regSierraBLP1_OSRATE = 0 AndAlso regSierraBLP1_NPH_MAX <> 0) Then
                            MsgBox("Please go to Phase and Frequency design tool to set Fsw")
                            Exit Try
                        End If
                        ' Worked case: LP0=3, LP1=4, NPH_MAX=2 passes because neither zero
                        ' condition holds. LP0=0 is refused by the first operand whatever the
                        ' other two values are, and OrElse then skips the part in parentheses.
                        SierraBCurrentBalance()
                    Case "Sequoia"
                        ' Sequoia follows the same rule as SierraB, reading its own register
                        ' module's addresses.
                        Dim regSequoiaLP0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_OSRATE)
                        ' The Sequoia addresses come from SequoiaRegisterModule. Using SierraB's
                        ' constants here would read the wrong registers even though the rule is
                        ' the same.
                        Dim regSequoiaLP1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_OSRATE)
                        Dim regSequoiaLP1_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
                        ' As with SierraB, a zero LP1_NPH_MAX bypasses only the LP1_OSRATE
                        ' check; LP0_OSRATE is always checked.
                        If regSequoiaLP0_OSRATE = 0 OrElse (regSequoiaLP1_OSRATE = 0 AndAlso regSequoiaLP1_NPH_MAX <> 0) Then
                            MsgBox("Please go to Phase and Frequency design tool to set Fsw")
                            Exit Try
                        End If
                        ' Reached under the same conditions as SierraBCurrentBalance, tested
                        ' against Sequoia's own register values. Example: LP0=2, LP1=0, NPH_MAX=0
                        ' opens the dialog.
                        SequoiaCurrentBalance()
                    Case Else
                        ' Malibu families land here for current balancing too, so no register is
                        ' read for them before the message appears.
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            ' A failure inside any GetRegisterValue call ends here. The family's balance dialog is
            ' not opened, because its helper is called only after the reads.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the menu item and the toolbar button, with the usual four-family routing. Each
    ''' case calls that family's power state transition helper.
    ''' </summary>
    Private Sub tsmPowerStateTransition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmPowerStateTransition.Click, tsbPowerStateTransition.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' TahoePowerStateTransition builds its form without arguments and reuses
                        ' it while it is not disposed.
                        TahoePowerStateTransition()
                    Case "Sierra"
                        SierraPowerStateTransition()
                    Case "SierraB"
                        SierraBPowerStateTransition()
                    Case "Sequoia"
                        SequoiaPowerStateTransition()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region " NVIP "
    ''' <summary>
    ''' Shared by the menu item and toolbar button. Malibu parts are routed to their own Svid
    ''' dialogs here.
    ''' </summary>
    Private Sub tsmIntelSVID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIntelSVID.Click, tsbIntelSVID.Click
        ' Six cases, as in the Vout handler. The four main families open their SVID dialogs, and
        ' each Malibu revision calls its own Svid helper.
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' Like the Vout, current-sense, feedback loop and nonlinear control
                        ' helpers, TahoeIntelSVID passes 0 to its form's constructor.
                        TahoeIntelSVID()
                    Case "Sierra"
                        SierraIntelSVID()
                    Case "SierraB"
                        SierraBIntelSVID()
                    Case "Sequoia"
                        SequoiaIntelSVID()
                    Case "MalibuR1"
                        MalibuR1Svid()
                    Case "MalibuR2"
                        MalibuR2Svid()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the menu item is wired to this handler. Malibu families are not listed, so they get the
    ''' unsupported message.
    ''' </summary>
    Private Sub tsmAMDSVI2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAMDSVI2.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' TahoeAMDSVI2 keeps its form in frmTahoeSVI2, a different field from the
                        ' Intel SVID form. The two dialogs can therefore be open at the same time.
                        TahoeAMDSVI2()
                    Case "Sierra"
                        SierraAMDSVI2()
                    Case "SierraB"
                        SierraBAMDSVI2()
                    Case "Sequoia"
                        SequoiaAMDSVI2()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the menu item is wired to this handler. The same family list applies as for LANLETRA SVI2.
    ''' </summary>
    Private Sub tsmNvidiaPWM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNvidiaPWM.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' TahoeNvidiaPWM holds its form in frmTahoePWM and builds it without
                        ' arguments.
                        TahoeNvidiaPWM()
                    Case "Sierra"
                        SierraNvidiaPWM()
                    Case "SierraB"
                        SierraBNvidiaPWM()
                    Case "Sequoia"
                        SequoiaNvidiaPWM()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region " AVS "
    ''' <summary>
    ''' This handler and the MFR info, MISC and overclocking handlers below are menu-only and cover
    ''' Tahoe, Sierra, SierraB and Sequoia.
    ''' </summary>
    Private Sub tsmMultiFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMultiFunction.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        ' Tahoe's multi-function form lives in frmTahoeMultiFunction and is built
                        ' without arguments.
                        TahoeMultiFunction()
                    Case "Sierra"
                        SierraMultiFunction()
                    Case "SierraB"
                        SierraBMultiFunction()
                    Case "Sequoia"
                        SequoiaMultiFunction()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Menu-only, with the same four-family routing described on tsmMultiFunction_Click. Malibu
    ''' devices get the unsupported message.
    ''' </summary>
    Private Sub tsmMFRInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMFRInfo.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeMFRInfo()
                    Case "Sierra"
                        SierraMFRInfo()
                    Case "SierraB"
                        SierraBMFRInfo()
                    Case "Sequoia"
                        SequoiaMFRInfo()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Menu-only, built like the MFR info handler. For Tahoe, the form is held in frmTahoeMisc.
    ''' </summary>
    Private Sub tsmMISC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMISC.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeMISC()
                    Case "Sierra"
                        SierraMISC()
                    Case "SierraB"
                        SierraBMISC()
                    Case "Sequoia"
                        SequoiaMISC()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region " Others "
    ''' <summary>
    ''' Sits in the Others region but follows the same steps as the menu-only AVS handlers:
    ''' selection check, family match, per-family helper, and a message box on error.
    ''' </summary>
    Private Sub tsmOverclocking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOverclocking.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeOverclocking()
                    Case "Sierra"
                        SierraOverclocking()
                    Case "SierraB"
                        SierraBOverclocking()
                    Case "Sequoia"
                        SequoiaOverclocking()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region " Tahoe "

    ''' <summary>
    ''' Each Tahoe helper follows one show-or-reuse pattern around a form field. A new instance is
    ''' made only when the field is Nothing or the form is disposed, which a WinForms form shown
    ''' with Show becomes once the user closes it. An existing form is brought to the front if it is
    ''' visible, or shown again if it is hidden. Clicks therefore never stack duplicate windows for
    ''' that field, and a hidden form comes back with its state kept.
    ''' </summary>
    Private Sub TahoeSummary()
        ' OrElse is required here. With a plain Or, IsDisposed would be read on a field that is
        ' Nothing and throw a NullReferenceException.
        If frmTahoeSummary Is Nothing OrElse frmTahoeSummary.IsDisposed Then
            frmTahoeSummary = New TahoeSummary
        End If
        ' A newly built form and a hidden one both have Visible False, so both take the Show
        ' branch rather than BringToFront.
        If frmTahoeSummary.Visible Then
            frmTahoeSummary.BringToFront()
        Else
            frmTahoeSummary.Show()
        End If
    End Sub

    ''' <summary>
    ''' Used by the Vout handler. It passes 0 where TahoeShowVoutSettings passes its LoopNumber, and
    ''' it never calls SetTopLevelTab, so an existing form's tab is left alone.
    ''' </summary>
    Private Sub TahoeVoutSettings()
        If frmTahoeOutputSettings Is Nothing OrElse frmTahoeOutputSettings.IsDisposed Then
            frmTahoeOutputSettings = New TahoeOutputSettings(0)
        End If
        If frmTahoeOutputSettings.Visible Then
            frmTahoeOutputSettings.BringToFront()
        Else
            frmTahoeOutputSettings.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeOnOffSettings, with a constructor that takes no argument.
    ''' </summary>
    Private Sub TahoeOnOffSettings()
        If frmTahoeOnOffSettings Is Nothing OrElse frmTahoeOnOffSettings.IsDisposed Then
            frmTahoeOnOffSettings = New TahoeOnOffSettings
        End If
        If frmTahoeOnOffSettings.Visible Then
            frmTahoeOnOffSettings.BringToFront()
        Else
            frmTahoeOnOffSettings.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeCurrentSense. The 0 reaches the constructor only when a new form
    ''' has to be built.
    ''' </summary>
    Private Sub TahoeCurrentSense()
        If frmTahoeCurrentSense Is Nothing OrElse frmTahoeCurrentSense.IsDisposed Then
            frmTahoeCurrentSense = New TahoeCurrentSense(0)
        End If
        If frmTahoeCurrentSense.Visible Then
            frmTahoeCurrentSense.BringToFront()
        Else
            frmTahoeCurrentSense.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeTempSettings, with no constructor argument.
    ''' </summary>
    Private Sub TahoeTempSettings()
        If frmTahoeTempSettings Is Nothing OrElse frmTahoeTempSettings.IsDisposed Then
            frmTahoeTempSettings = New TahoeTempSettings
        End If
        If frmTahoeTempSettings.Visible Then
            frmTahoeTempSettings.BringToFront()
        Else
            frmTahoeTempSettings.Show()
        End If
    End Sub

    ''' <summary>
    ''' Builds the feedback loop form with 0 when needed. Unlike TahoeShowFeedbackLoop, it never
    ''' calls SetTabSelection.
    ''' </summary>
    Private Sub TahoeFeedbackLoop()
        If frmTahoeFeedbackLoop Is Nothing OrElse frmTahoeFeedbackLoop.IsDisposed Then
            frmTahoeFeedbackLoop = New TahoeFeedbackLoop(0)
        End If
        If frmTahoeFeedbackLoop.Visible Then
            frmTahoeFeedbackLoop.BringToFront()
        Else
            frmTahoeFeedbackLoop.Show()
        End If
    End Sub

    ''' <summary>
    ''' Builds the nonlinear control form with 0 when needed. It shares frmTahoeNonLinearControl
    ''' with TahoeShowNonLinearControl, so whichever of the two runs first creates the instance the
    ''' other reuses.
    ''' </summary>
    Private Sub TahoeNonlinearControl()
        If frmTahoeNonLinearControl Is Nothing OrElse frmTahoeNonLinearControl.IsDisposed Then
            frmTahoeNonLinearControl = New TahoeNonLinearControl(0)
        End If
        If frmTahoeNonLinearControl.Visible Then
            frmTahoeNonLinearControl.BringToFront()
        Else
            frmTahoeNonLinearControl.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeCurrentBalance, reached from the current balance handler with no
    ''' register check.
    ''' </summary>
    Private Sub TahoeCurrentBalance()
        If frmTahoeCurrentBalance Is Nothing OrElse frmTahoeCurrentBalance.IsDisposed Then
            frmTahoeCurrentBalance = New TahoeCurrentBalance
        End If
        If frmTahoeCurrentBalance.Visible Then
            frmTahoeCurrentBalance.BringToFront()
        Else
            frmTahoeCurrentBalance.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoePowerStateTransition.
    ''' </summary>
    Private Sub TahoePowerStateTransition()
        If frmTahoePowerStateTransition Is Nothing OrElse frmTahoePowerStateTransition.IsDisposed Then
            frmTahoePowerStateTransition = New TahoePowerStateTransition
        End If
        If frmTahoePowerStateTransition.Visible Then
            frmTahoePowerStateTransition.BringToFront()
        Else
            frmTahoePowerStateTransition.Show()
        End If
    End Sub

    ''' <summary>
    ''' Builds TahoeSVID with 0 when the field is empty or disposed.
    ''' </summary>
    Private Sub TahoeIntelSVID()
        If frmTahoeSVID Is Nothing OrElse frmTahoeSVID.IsDisposed Then
            frmTahoeSVID = New TahoeSVID(0)
        End If
        If frmTahoeSVID.Visible Then
            frmTahoeSVID.BringToFront()
        Else
            frmTahoeSVID.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeSVI2, with no constructor argument.
    ''' </summary>
    Private Sub TahoeAMDSVI2()
        If frmTahoeSVI2 Is Nothing OrElse frmTahoeSVI2.IsDisposed Then
            frmTahoeSVI2 = New TahoeSVI2
        End If
        If frmTahoeSVI2.Visible Then
            frmTahoeSVI2.BringToFront()
        Else
            frmTahoeSVI2.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoePWM, with no constructor argument.
    ''' </summary>
    Private Sub TahoeNvidiaPWM()
        If frmTahoePWM Is Nothing OrElse frmTahoePWM.IsDisposed Then
            frmTahoePWM = New TahoePWM
        End If
        If frmTahoePWM.Visible Then
            frmTahoePWM.BringToFront()
        Else
            frmTahoePWM.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeMultiFunction.
    ''' </summary>
    Private Sub TahoeMultiFunction()
        If frmTahoeMultiFunction Is Nothing OrElse frmTahoeMultiFunction.IsDisposed Then
            frmTahoeMultiFunction = New TahoeMultiFunction
        End If
        If frmTahoeMultiFunction.Visible Then
            frmTahoeMultiFunction.BringToFront()
        Else
            frmTahoeMultiFunction.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeMFRInfo.
    ''' </summary>
    Private Sub TahoeMFRInfo()
        If frmTahoeMFRInfo Is Nothing OrElse frmTahoeMFRInfo.IsDisposed Then
            frmTahoeMFRInfo = New TahoeMFRInfo
        End If
        If frmTahoeMFRInfo.Visible Then
            frmTahoeMFRInfo.BringToFront()
        Else
            frmTahoeMFRInfo.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeMisc.
    ''' </summary>
    Private Sub TahoeMISC()
        If frmTahoeMisc Is Nothing OrElse frmTahoeMisc.IsDisposed Then
            frmTahoeMisc = New TahoeMisc
        End If
        If frmTahoeMisc.Visible Then
            frmTahoeMisc.BringToFront()
        Else
            frmTahoeMisc.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeOverclocking.
    ''' </summary>
    Private Sub TahoeOverclocking()
        If frmTahoeOverclocking Is Nothing OrElse frmTahoeOverclocking.IsDisposed Then
            frmTahoeOverclocking = New TahoeOverclocking
        End If
        If frmTahoeOverclocking.Visible Then
            frmTahoeOverclocking.BringToFront()
        Else
            frmTahoeOverclocking.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeTelemetry, with a constructor that takes no argument.
    ''' </summary>
    Private Sub TahoeTelemetry()
        If frmTahoeTelemetry Is Nothing OrElse frmTahoeTelemetry.IsDisposed Then
            frmTahoeTelemetry = New TahoeTelemetry
        End If
        If frmTahoeTelemetry.Visible Then
            frmTahoeTelemetry.BringToFront()
        Else
            frmTahoeTelemetry.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeVoutControl, which is a separate field from frmTahoeOutputSettings.
    ''' </summary>
    Private Sub TahoeVoutControl()
        If frmTahoeVoutControl Is Nothing OrElse frmTahoeVoutControl.IsDisposed Then
            frmTahoeVoutControl = New TahoeVoutControl
        End If
        If frmTahoeVoutControl.Visible Then
            frmTahoeVoutControl.BringToFront()
        Else
            frmTahoeVoutControl.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeBriveria.
    ''' </summary>
    Private Sub TahoeBriveria()
        If frmTahoeBriveria Is Nothing OrElse frmTahoeBriveria.IsDisposed Then
            frmTahoeBriveria = New TahoeBriveria
        End If
        If frmTahoeBriveria.Visible Then
            frmTahoeBriveria.BringToFront()
        Else
            frmTahoeBriveria.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeRegisterTable.
    ''' </summary>
    Private Sub TahoeRegisterTable()
        If frmTahoeRegisterTable Is Nothing OrElse frmTahoeRegisterTable.IsDisposed Then
            frmTahoeRegisterTable = New TahoeRegisterTable
        End If
        If frmTahoeRegisterTable.Visible Then
            frmTahoeRegisterTable.BringToFront()
        Else
            frmTahoeRegisterTable.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but the field frmTahoeSonyRegisterTable and the method name TahoeSonyRegister
    ''' do not match. Search for both when changing either one.
    ''' </summary>
    Private Sub TahoeSonyRegister()
        If frmTahoeSonyRegisterTable Is Nothing OrElse frmTahoeSonyRegisterTable.IsDisposed Then
            frmTahoeSonyRegisterTable = New TahoeSonyRegisterTable
        End If
        If frmTahoeSonyRegisterTable.Visible Then
            frmTahoeSonyRegisterTable.BringToFront()
        Else
            frmTahoeSonyRegisterTable.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for frmTahoeNorrano.
    ''' </summary>
    Private Sub TahoeNorrano()
        If frmTahoeNorrano Is Nothing OrElse frmTahoeNorrano.IsDisposed Then
            frmTahoeNorrano = New TahoeNorrano
        End If
        If frmTahoeNorrano.Visible Then
            frmTahoeNorrano.BringToFront()
        Else
            frmTahoeNorrano.Show()
        End If
    End Sub

    ''' <summary>
    ''' Public, so it can be called from outside MainForm. LoopNumber reaches the constructor only
    ''' when a new form is built. Example: the form was created with 0 and is still open; calling
    ''' TahoeShowVoutSettings(1) reuses it and applies 1 through SetTopLevelTab. With no argument,
    ''' it behaves like TahoeVoutSettings followed by SetTopLevelTab(0).
    ''' </summary>
    Public Sub TahoeShowVoutSettings(ByVal Optional LoopNumber As Integer = 0)
        If frmTahoeOutputSettings Is Nothing OrElse frmTahoeOutputSettings.IsDisposed Then
            frmTahoeOutputSettings = New TahoeOutputSettings(LoopNumber)
        End If
        If frmTahoeOutputSettings.Visible Then
            frmTahoeOutputSettings.BringToFront()
            ' The tab is set in both branches, so the requested loop is applied whether the form
            ' was just built, was hidden, or was already on screen.
            frmTahoeOutputSettings.SetTopLevelTab(LoopNumber)
        Else
            frmTahoeOutputSettings.Show()
            ' Here SetTopLevelTab runs after Show, so the tab is applied to a form that is already
            ' displayed.
            frmTahoeOutputSettings.SetTopLevelTab(LoopNumber)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as TahoeShowVoutSettings, but the tab is chosen with SetTabSelection. A form
    ''' created earlier by TahoeFeedbackLoop with 0 is reused and switched to LoopNumber rather than
    ''' rebuilt.
    ''' </summary>
    Public Sub TahoeShowFeedbackLoop(ByVal Optional LoopNumber As Integer = 0)
        If frmTahoeFeedbackLoop Is Nothing OrElse frmTahoeFeedbackLoop.IsDisposed Then
            frmTahoeFeedbackLoop = New TahoeFeedbackLoop(LoopNumber)
        End If
        If frmTahoeFeedbackLoop.Visible Then
            frmTahoeFeedbackLoop.BringToFront()
            ' Both branches call SetTabSelection, so an already visible feedback loop form also
            ' moves to the requested loop.
            frmTahoeFeedbackLoop.SetTabSelection(LoopNumber)
        Else
            frmTahoeFeedbackLoop.Show()
            frmTahoeFeedbackLoop.SetTabSelection(LoopNumber)
        End If
    End Sub

    ''' <summary>
    ''' Follows TahoeShowFeedbackLoop for the nonlinear control form. Example: called with 1 while
    ''' the form is hidden, it shows that same instance and then selects tab 1.
    ''' </summary>
    Public Sub TahoeShowNonLinearControl(ByVal Optional LoopNumber As Integer = 0)
        If frmTahoeNonLinearControl Is Nothing OrElse frmTahoeNonLinearControl.IsDisposed Then
            frmTahoeNonLinearControl = New TahoeNonLinearControl(LoopNumber)
        End If
        If frmTahoeNonLinearControl.Visible Then
            frmTahoeNonLinearControl.BringToFront()
            frmTahoeNonLinearControl.SetTabSelection(LoopNumber)
        Else
            frmTahoeNonLinearControl.Show()
            frmTahoeNonLinearControl.SetTabSelection(LoopNumber)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sits outside the Tahoe region but is built the same way, with the form held in
    ''' frmTahoePhaseAndFrequency.
    ''' </summary>
    Private Sub TahoePhaseAndFrequency()
        If frmTahoePhaseAndFrequency Is Nothing OrElse frmTahoePhaseAndFrequency.IsDisposed Then
            frmTahoePhaseAndFrequency = New TahoePhaseAndFrequency
        End If
        If frmTahoePhaseAndFrequency.Visible Then
            frmTahoePhaseAndFrequency.BringToFront()
        Else
            frmTahoePhaseAndFrequency.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for frmTahoeInputSettings, with no constructor argument.
    ''' </summary>
    Private Sub TahoeInputSettings()
        If frmTahoeInputSettings Is Nothing OrElse frmTahoeInputSettings.IsDisposed Then
            frmTahoeInputSettings = New TahoeInputSettings
        End If
        If frmTahoeInputSettings.Visible Then
            frmTahoeInputSettings.BringToFront()
        Else
            frmTahoeInputSettings.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for frmTahoeEngineering.
    ''' </summary>
    Private Sub TahoeEngineering()
        If frmTahoeEngineering Is Nothing OrElse frmTahoeEngineering.IsDisposed Then
            frmTahoeEngineering = New TahoeEngineering
        End If
        If frmTahoeEngineering.Visible Then
            frmTahoeEngineering.BringToFront()
        Else
            frmTahoeEngineering.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for frmTahoeCurrentSenseEstimator. This field is separate from
    ''' frmTahoeCurrentSense, so the estimator and the current-sense dialog are tracked
    ''' independently.
    ''' </summary>
    Private Sub TahoeCurrentSenseEstimator()
        If frmTahoeCurrentSenseEstimator Is Nothing OrElse frmTahoeCurrentSenseEstimator.IsDisposed Then
            frmTahoeCurrentSenseEstimator = New TahoeCurrentSenseEstimator
        End If
        If frmTahoeCurrentSenseEstimator.Visible Then
            frmTahoeCurrentSenseEstimator.BringToFront()
        Else
            frmTahoeCurrentSenseEstimator.Show()
        End If
    End Sub

End Class
