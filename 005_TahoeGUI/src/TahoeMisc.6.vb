' Turns the open-loop behavior combo box choices for loop A and loop B into register writes on the
' selected group and device. Each register it writes is appended to a command list that the caller
' supplies. When a loop leaves normal mode, its ATRH/ATRL enable values are saved into form fields
' and zeroed, and they are restored when it returns to normal. Action_19_3 does the same save and
' restore for the shutdown mask pair, using both loops together. It reads the force-duty and
' force-source registers as they stand when called, so calling it before or after Action_19_1/19_2
' changes which branch runs.
Imports System.IO 'for IO.File
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Win32
Imports TahoeGUI.TahoeHelpDocumentsModule
Imports System.Collections.Generic

Partial Public Class TahoeMisc
  Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region
#Region "Open Loop Behavior"
	''' <summary>
	''' Applies the loop A combo box selection. All four registers are read before any write, so the
	''' saved ATRH/ATRL values reflect the state before this call.
	''' </summary>
	Private Sub Action_19_1(ByRef commandList As List(Of RegisterClass))
		Dim lp0_force_duty_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN)
		Dim lp0_pwm_force_source As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE)

		Dim lp0_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_ATRH_EN)
		Dim lp0_atrl_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_ATRL_EN)

		' A nonzero index means a non-normal open-loop mode was picked, so the ATR enables may
		' need saving and clearing.
		If cboLoopAOpenLoopBehavior.SelectedIndex <> 0 Then 'norm...

			' Saves only while the registers still show normal mode, both force bits 0. Going from
			' index 1 to 2 therefore keeps the saved values instead of overwriting them with the
			' zeros written earlier. Example: ATRH=1, ATRL=1, both force bits 0, user picks index
			' 2. The fields become 1 and 1, both ATR registers become 0, FORCE_DUTY_EN=1,
			' PWM_FORCE_SOURCE=0, and four entries are queued.
			If lp0_force_duty_en = 0 And lp0_pwm_force_source = 0 Then 'those bits are "Normal"
				'save off current MDAC values, then force them to zero, if they aren't already
				lp0_atrh_en_previous = lp0_atrh_en
				lp0_atrl_en_previous = lp0_atrl_en
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_ATRH_EN, 0)
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_ATRL_EN, 0)
				commandList.Add(TahoeRegisterModule.Tahoe.LP0_ATRH_EN)
				commandList.Add(TahoeRegisterModule.Tahoe.LP0_ATRL_EN)
			End If
			' Index 1 sets only PWM_FORCE_SOURCE and index 2 sets only FORCE_DUTY_EN, so exactly
			' one force bit is 1 in either non-normal mode.
			Select Case cboLoopAOpenLoopBehavior.SelectedIndex
				Case 0
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN, 0) 'Normal
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE, 0) 'Normal
				Case 1
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN, 0) 'ATRH/L?  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE, 1) 'ATRH/L?  
				Case 2
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN, 1) 'MDAC ctrl codeA  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE, 0) 'MDAC ctrl codeA  
			End Select
			' The two force registers are queued on every call, even when their values did not
			' change.
			commandList.Add(TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN)
			commandList.Add(TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE)
		Else
			' Restores only if the device is currently in a forced mode. If both force bits are
			' already 0, the ATR registers are left as they are and nothing extra is queued.
			If lp0_force_duty_en = 1 Or lp0_pwm_force_source = 1 Then 'restore values
				' The fields hold whatever was saved on the most recent transition out of normal
				' mode.
				lp0_atrh_en = lp0_atrh_en_previous
				lp0_atrl_en = lp0_atrl_en_previous
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_ATRH_EN, lp0_atrh_en)
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_ATRL_EN, lp0_atrl_en)
				commandList.Add(TahoeRegisterModule.Tahoe.LP0_ATRH_EN)
				commandList.Add(TahoeRegisterModule.Tahoe.LP0_ATRL_EN)
			End If

			' The index is 0 on this path, so both force bits are written to 0.
			Select Case cboLoopAOpenLoopBehavior.SelectedIndex
				Case 0
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN, 0) 'Normal
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE, 0) 'Normal
				Case 1
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN, 0) 'ATRH/L?  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE, 1) 'ATRH/L?  
				Case 2
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN, 1) 'MDAC ctrl codeA  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE, 0) 'MDAC ctrl codeA  
			End Select
			commandList.Add(TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN)
			commandList.Add(TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE)
		End If
	End Sub

	''' <summary>
	''' Loop B version of Action_19_1, using the LP1 registers and its own lp1_*_previous fields so
	''' that the two loops' saved ATR values never overwrite each other.
	''' </summary>
	Private Sub Action_19_2(ByRef commandList As List(Of RegisterClass))
		Dim lp1_force_duty_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN)
		Dim lp1_pwm_force_source As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE)

		Dim lp1_atrh_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ATRH_EN)
		Dim lp1_atrl_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ATRL_EN)

		If cboLoopBOpenLoopBehavior.SelectedIndex <> 0 Then 'norm...
			' Same guard as loop A: saving only from normal mode keeps the first saved values
			' across repeated non-normal selections.
			If lp1_force_duty_en = 0 And lp1_pwm_force_source = 0 Then 'those bits are "Normal"
				'save off current MDAC values, then force them to zero, if they aren't already
				lp1_atrh_en_previous = lp1_atrh_en
				lp1_atrl_en_previous = lp1_atrl_en
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ATRH_EN, 0)
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ATRL_EN, 0)
				commandList.Add(TahoeRegisterModule.Tahoe.LP1_ATRH_EN)
				commandList.Add(TahoeRegisterModule.Tahoe.LP1_ATRL_EN)
			End If
			Select Case cboLoopBOpenLoopBehavior.SelectedIndex
				Case 0
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN, 0) 'Normal
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE, 0) 'Normal
				Case 1
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN, 0) 'ATRH/L?  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE, 1) 'ATRH/L?  
				Case 2
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN, 1) 'MDAC ctrl codeA  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE, 0) 'MDAC ctrl codeA  
			End Select
			commandList.Add(TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN)
			commandList.Add(TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE)
		Else
			' Restores the saved LP1 ATR enables only when leaving a forced mode.
			If lp1_force_duty_en = 1 Or lp1_pwm_force_source = 1 Then 'restore values
				lp1_atrh_en = lp1_atrh_en_previous
				lp1_atrl_en = lp1_atrl_en_previous
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ATRH_EN, lp1_atrh_en)
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_ATRL_EN, lp1_atrl_en)
				commandList.Add(TahoeRegisterModule.Tahoe.LP1_ATRH_EN)
				commandList.Add(TahoeRegisterModule.Tahoe.LP1_ATRL_EN)
			End If

			' Index is 0 here, so both LP1 force bits return to 0 and are queued.
			Select Case cboLoopBOpenLoopBehavior.SelectedIndex
				Case 0
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN, 0) 'Normal
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE, 0) 'Normal
				Case 1
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN, 0) 'ATRH/L?  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE, 1) 'ATRH/L?  
				Case 2
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN, 1) 'MDAC ctrl codeA  
					UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE, 0) 'MDAC ctrl codeA  
			End Select
			commandList.Add(TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN)
			commandList.Add(TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE)
		End If
	End Sub

	''' <summary>
	''' Handles the shutdown mask that both loops share. Both mask registers are saved when either
	''' loop first leaves normal mode, and restored once both combo boxes are back at normal.
	''' </summary>
	Private Sub Action_19_3(ByRef commandList As List(Of RegisterClass))
		Dim lp0_force_duty_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_FORCE_DUTY_EN)
		Dim lp1_force_duty_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_FORCE_DUTY_EN)
		Dim lp0_pwm_force_source As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP0_PWM_FORCE_SOURCE)
		Dim lp1_pwm_force_source As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.LP1_PWM_FORCE_SOURCE)

		Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_15_0)
		Dim shutdown_mask_23_16 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_23_16)

		' True only when the registers show both loops in normal mode.
		If lp0_force_duty_en = 0 And lp1_force_duty_en = 0 And lp0_pwm_force_source = 0 And lp1_pwm_force_source = 0 Then
			' Either combo box requesting a non-normal mode is enough to clear the mask bit.
			If cboLoopAOpenLoopBehavior.SelectedIndex <> 0 Or cboLoopBOpenLoopBehavior.SelectedIndex <> 0 Then
				' to make sure we do not overwrite the original value or having multiple quick setting changes
				If Not shutdown_mask_previous_updated Then
					' The flag means only the first save is kept, so later calls here do not
					' replace the saved mask with an already-cleared value.
					shutdown_mask_15_0_previous = shutdown_mask_15_0
					shutdown_mask_23_16_previous = shutdown_mask_23_16
					shutdown_mask_previous_updated = True
				End If

				' ANDing with &HFEFF clears bit 8 and keeps the other low 16 bits, e.g. &H1FFF And
				' &HFEFF = &H1EFF. Only SHUTDOWN_MASK_15_0 is written; SHUTDOWN_MASK_23_16 is
				' saved but not changed.
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And &HFEFF)
				commandList.Add(TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_15_0)
			End If
		Else
			' At least one force bit is set. Both mask registers are restored only when both combo
			' boxes are at index 0; if one loop is still non-normal, nothing is written and the
			' mask keeps bit 8 cleared.
			If cboLoopAOpenLoopBehavior.SelectedIndex = 0 And cboLoopBOpenLoopBehavior.SelectedIndex = 0 Then
				shutdown_mask_15_0 = shutdown_mask_15_0_previous
				shutdown_mask_23_16 = shutdown_mask_23_16_previous
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_15_0, shutdown_mask_15_0)
				UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_23_16, shutdown_mask_23_16)
				commandList.Add(TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_15_0)
				commandList.Add(TahoeRegisterModule.Tahoe.SHUTDOWN_MASK_23_16)
			End If
		End If
	End Sub

#End Region
#Region "Help"
	''' <summary>
	''' Opens the help document for this form through LaunchHelpFile.
	''' </summary>
	Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
    LaunchHelpFile(TahoeHelpDocuments.Misc)
	End Sub
#End Region

End Class
