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
        Try
            ' This runs before the selection check, so it still runs when no device is selected.
            TerribleSpaghettiHack()
            ' A SelectedDeviceIndex of -1 means no device is selected, and the click then does
            ' nothing and shows no message. SelectedGroupIndex is used without its own check.
            If SelectedDeviceIndex <> -1 Then
                ' The dialog is chosen by matching the family string. A family that matches none
                ' of the cases falls to Case Else.
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
                        TahoeVoutSettings()
                    Case "Sierra"
                        SierraVoutSettings()
                    Case "SierraB"
                        SierraBVoutSettings()
                    Case "Sequoia"
                        SequoiaVoutSettings()
                    Case "MalibuR1"
                        ' Malibu parts open an output settings dialog rather than a Vout one.
                        MalibuR1OutputSettings()
                    Case "MalibuR2"
                        MalibuR2OutputSettings()
                    Case Else
                        ' Any family without a case here gets this message and no dialog opens.
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button has its own handler, separate from tsmOnOffSettings_Click. Both bodies
    ''' are identical, so a change to one must also be made in the other.
    ''' </summary>
    Private Sub tsbOnOffSettings_Click(sender As System.Object, e As System.EventArgs) Handles tsbOnOffSettings.Click
        Try
            TerribleSpaghettiHack()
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

        End Try

    End Sub

    Private Sub tsmCurrentSense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCurrentSense.Click, tsmCurrentSense.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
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

        End Try
    End Sub

    Private Sub tsmTempSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbTempSettings.Click, tsmTempSettings.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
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

        End Try
    End Sub

    ''' <summary>
    ''' This is the menu counterpart of tsbOnOffSettings_Click and must be kept in step with it.
    ''' </summary>
    Private Sub tsmOnOffSettings_Click(sender As System.Object, e As System.EventArgs) Handles tsmOnOffSettings.Click
        Try
            TerribleSpaghettiHack()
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

        End Try
    End Sub


#End Region

#Region " Design Tool "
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

        End Try
    End Sub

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
                        TahoeCurrentBalance()
                    Case "Sierra"
                        ' Both loop rates are read from the selected device before the dialog is
                        ' opened.
                        Dim regSierraLP0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE)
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
                        ' SierraB also reads LP1_NPH_MAX, and that value decides whether the rate
                        ' check applies at all.
                        Dim regSierraBLP0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_OSRATE)
                        Dim regSierraBLP1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_OSRATE)
                        Dim regSierraBLP1_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)
                        ' When LP1_NPH_MAX reads 0, the whole check is skipped and the dialog
                        ' opens even if LP0_OSRATE is 0. For example, LP0=0, LP1=0, NPH_MAX=0
                        ' opens the dialog, while LP0=5, LP1=0, NPH_MAX=2 is refused.
                        If (regSierraBLP0_OSRATE = 0 Or regSierraBLP1_OSRATE = 0) AndAlso regSierraBLP1_NPH_MAX <> 0 Then
                            MsgBox("Please go to Phase and Frequency design tool to set Fsw")
                            Exit Try
                        End If
                        SierraBCurrentBalance()
                    Case "Sequoia"
                        ' Sequoia follows the same rule as SierraB, reading its own register
                        ' module's addresses.
                        Dim regSequoiaLP0_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_OSRATE)
                        Dim regSequoiaLP1_OSRATE As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_OSRATE)
                        Dim regSequoiaLP1_NPH_MAX As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
                        ' As with SierraB, a zero LP1_NPH_MAX bypasses both rate checks, including
                        ' the one on LP0_OSRATE.
                        If (regSequoiaLP0_OSRATE = 0 Or regSequoiaLP1_OSRATE = 0) AndAlso regSequoiaLP1_NPH_MAX <> 0 Then
                            MsgBox("Please go to Phase and Frequency design tool to set Fsw")
                            Exit Try
                        End If
                        SequoiaCurrentBalance()
                    Case Else
                        MsgBox("Not a supported device")
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsmPowerStateTransition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmPowerStateTransition.Click, tsbPowerStateTransition.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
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
        End Try
    End Sub

#End Region

#Region " NVIP "
    ''' <summary>
    ''' Shared by the menu item and toolbar button. Malibu parts are routed to their own Svid
    ''' dialogs here.
    ''' </summary>
    Private Sub tsmIntelSVID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIntelSVID.Click, tsbIntelSVID.Click
        Try
            TerribleSpaghettiHack()
            If SelectedDeviceIndex <> -1 Then
                Select Case Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family
                    Case "Tahoe"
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
        End Try
    End Sub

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
        End Try
    End Sub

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
        End Try
    End Sub
#End Region

#Region " Others "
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
        End Try
    End Sub

#End Region

End Class
