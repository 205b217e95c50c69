''' <summary>
''' The recalculation and initialization steps that the current sense handlers
''' (SierraBCurrentSense.5.vb) call when the sense type, power stage, Cb, Rb, Rc or mismatch of a
''' loop changes. Each runs the numbered actions of this form that depend on those inputs.
''' </summary>
Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loop A Imax capability and requirement, which follow the sense type and power stage.
    ''' </summary>
    Private Sub EnableDisableWhen5AisSet()
        Action_26_5()
        Action_26_6()
    End Sub

    ''' <summary>
    ''' Loop A sense network (Rb, Rc, Cb) and DCReff, which the Imax capability then uses.
    ''' </summary>
    Private Sub EnableDisableWhen5eIsNotSet()
        Action_26_7()
        Action_26_11()
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the two passes above, run when its power stage changes.
    ''' </summary>
    Private Sub EnableDisableWhen7hIsNotSet()
        Action_26_1_7()
        Action_26_1_11()
        Action_26_1_5()
        Action_26_1_6()
    End Sub

    ''' <summary>
    ''' Loop A Isen gain from the APC setting.
    ''' </summary>
    Private Sub UpdateIsen()
        Action_26_2()
    End Sub

    ''' <summary>
    ''' After the power stage list is refilled for a new sense type, its first entry is selected.
    ''' </summary>
    Private Sub cboLoopAPowerStage_Initialize()
        If cboLoopAPowerStage.Items.Count > 0 Then
            cboLoopAPowerStage.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Cb is a stored device setting, not a register, so it is taken from the device as on refresh.
    ''' </summary>
    Private Sub cboLoopACb_Initialize()
        cboLoopACb.SelectedIndex = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb
    End Sub

    Private Sub cboLoopBCb_Initialize()
        cboLoopBCb.SelectedIndex = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb
    End Sub

    ''' <summary>
    ''' A new TRAVELER setting or power stage sends the loop's fixed settings with it.
    ''' </summary>
    Private Sub InitializeWhenLoopATravelerOrPowerStageChanged(ByRef commandList As List(Of RegisterClass))
        Action_26_12(commandList)
    End Sub

    Private Sub InitializeWhenLoopBTravelerOrPowerStageChanged(ByRef commandList As List(Of RegisterClass))
        Action_26_1_12(commandList)
    End Sub

End Class
