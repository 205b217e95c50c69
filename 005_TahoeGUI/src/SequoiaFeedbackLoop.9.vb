' Handles part of a feedback-loop settings form. It relabels the Loop B zero fields and enables or
' disables pole-to-PID conversion. It also converts averaged per-channel APC register readings to
' a scaled value and back, and opens help. CalculateAPC reads the loop mode and channel count from
' the selected device, then averages the matching APC registers. CalculateAPCRegisterValue applies
' the inverse scale.
Partial Public Class SequoiaFeedbackLoop
    Inherits System.Windows.Forms.Form

#Region " Loop B Parameters "

    Private Sub radLoopBComplexZeroes_CheckedChanged(sender As Object, e As System.EventArgs) Handles radLoopBComplexZeroes.CheckedChanged
        ' Complex zeroes disable pole-to-PID conversion and relabel the two zero fields as real
        ' and imaginary parts.
        If radLoopBComplexZeroes.Checked Then
            btnLoopBPolesToPID.Enabled = False
            lblLoopBZhigh.Text = "Z_Real"
            lblLoopBZLow.Text = "Z_Imag"
        Else
            btnLoopBPolesToPID.Enabled = True
            lblLoopBZhigh.Text = "Z_High"
            lblLoopBZLow.Text = "Z_Low"
        End If
    End Sub

#End Region
#Region "Loop A Functions "

    Private Function CalculateAPC(ByVal LoopNumber As Integer) As Single
        Dim SumAPC As Integer = 0
        Dim NumberOfChannels As Integer
        Dim CurrentChannel As Integer
        Dim AveragingValue As Single
        Dim LoopMode As Integer
        LoopMode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
        ' Any other loop number leaves the channel count at 0, so the result is 1 times the scale.
        Select Case LoopNumber
            Case 0
                ' Channels are summed in order from CH1, up to the count held in LP0_NPH_MAX.
                Dim RegisterList As New List(Of RegisterClass) From {Sequoia.CH1_APC, Sequoia.CH2_APC, Sequoia.CH3_APC, Sequoia.CH4_APC, Sequoia.CH5_APC, Sequoia.CH6_APC, Sequoia.CH7_APC, Sequoia.CH8_APC}
                NumberOfChannels = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                For CurrentChannel = 0 To NumberOfChannels - 1
                    SumAPC = SumAPC + GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegisterList(CurrentChannel))
                Next CurrentChannel
            Case 1
                Dim ConvergingRegisterList As New List(Of RegisterClass) From {Sequoia.CH8_APC, Sequoia.CH7_APC, Sequoia.CH6_APC, Sequoia.CH5_APC}
                Dim DivergingRegiterList As New List(Of RegisterClass) From {Sequoia.CH5_APC, Sequoia.CH4_APC}
                NumberOfChannels = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
                ' Loop 1 sums from CH8 downward in modes 0, 2, 4 or 5; other modes start at CH5,
                ' then CH4.
                If LoopMode = 0 Or LoopMode = 2 Or LoopMode = 4 Or LoopMode = 5 Then
                    For CurrentChannel = 0 To NumberOfChannels - 1
                        SumAPC = SumAPC + GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ConvergingRegisterList(CurrentChannel))
                    Next CurrentChannel
                Else
                    For CurrentChannel = 0 To NumberOfChannels - 1
                        SumAPC = SumAPC + GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, DivergingRegiterList(CurrentChannel))
                    Next CurrentChannel
                End If
        End Select
        ' A zero sum becomes the channel count so that the average is 1. For example, 3 channels
        ' summing to 0 give 3/3 = 1.
        If SumAPC = 0 Then SumAPC = NumberOfChannels
        If NumberOfChannels = 0 Then
            AveragingValue = 1
        Else
            AveragingValue = CType(SumAPC / NumberOfChannels, Single)
        End If
        ' An average of 512 gives 512 × 0.001953125 = 1.0.
        Return 0.001953125! * AveragingValue
    End Function

    Public Function CalculateAPCRegisterValue(ByVal APCValue As Single) As Integer
        Const FullScaleValue As Single = 0.001953125!
        ' This inverts CalculateAPC's scaling, so 1.0 maps to 512. CType rounds to the nearest
        ' integer, with ties going to even.
        Return CType(APCValue / FullScaleValue, Integer)
    End Function

#End Region

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocuments.FeedbackLoop)
    End Sub
End Class
