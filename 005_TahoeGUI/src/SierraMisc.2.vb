' A settings form that edits one device's miscellaneous register fields through combo boxes,
' numeric up-downs and checkboxes, and writes them with UpdateRegisters when Write is clicked.
' Load maps each control's name to a register field in controlDictionary, does a first
' RefreshForm, starts a repeating timer and sets FormLoaded last. Each timer tick puts the
' selected device's I2C address in the title and scans tab pages and group boxes for
' ErrorProvider1 messages. It flags tabs with errors through their Tag, which the owner-drawn
' headers paint red, and enables or disables Write and Refresh with warning text. A user close
' only hides the form, and a "Sierra" change on RegisterUpdate reloads it.
Partial Public Class SierraMisc
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The change is filtered by property name, so only "Sierra" notifications reload the controls.
	''' </summary>
	Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
		If e.PropertyName = "Sierra" Then
			' refresh the form
			RefreshForm()
		End If
	End Sub

	Private Sub SierraOnOffSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
		' The form refreshes only on becoming visible after Load has finished, because FormLoaded
		' is set as the last step of Load.
		If Me.Visible And FormLoaded Then
			RefreshForm()
		End If
	End Sub

	Private Sub SierraMisc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The order matters: icons are placed first, the dictionary is built before the first
		' RefreshForm, and FormLoaded is set last, so cbo_SelectedIndexChanged ignores any
		' selection change raised before then.
		setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
		setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
		' The Write button has its own provider with a smaller offset than the 25 used for the
		' other controls.
		errWriteButton.SetIconPadding(btnWrite, 5)

		' Owner drawing makes tbcTopLevel raise DrawItem, so TabControl_DrawItem paints every
		' header.
		tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

		' Dictionary Add throws on a duplicate key, so this must run only once per form instance.
		BuildControlDictionary()
		RefreshForm()

		tmrErrorProvider.Start()

		FormLoaded = True
	End Sub
	Private Sub SierraSVID_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
		If FormLoaded And Me.Visible Then
			RefreshForm()
		End If
	End Sub

	Protected Overrides ReadOnly Property CreateParams() As CreateParams
		Get
			' A fixed bit is ORed into the extended window style the base class would request; it
			' takes effect when the window handle is created.
			Dim cp As CreateParams = MyBase.CreateParams
			cp.ExStyle = cp.ExStyle Or 33554432
			Return cp
		End Get
	End Property

	Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
		' Only Windows shutdown, Application.Exit and the owner closing may actually close the
		' form; a user close is cancelled, so the same instance can be shown again.
		If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
			e.Cancel = True
		End If

		MyBase.OnFormClosing(e)

		' The form is hidden for every close reason, including the ones allowed to proceed.
		Me.Hide()
	End Sub
	Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
		Me.Hide()
	End Sub
	Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
		UpdateRegisters()
		' The write happens before the "Sierra" notification is raised, so anything that refreshes
		' on it reads the values just written.
		frmMain.NotifyPropertyChanged("Sierra")
	End Sub
	Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
		' Pending edits are discarded by reloading, the Write button's error is cleared and the
		' "*" added by cbo_SelectedIndexChanged is removed.
		RefreshForm()
		errWriteButton.SetError(btnWrite, "")
		btnWrite.Text = "Write to device"
	End Sub


	''' <summary>
	''' The selected tab is drawn bold and blue, and a tab whose Tag is above 0 is drawn red, which
	''' overrides the blue; the text is centred in the tab's rectangle.
	''' </summary>
	Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
		Dim tabCtl = DirectCast(sender, TabControl)
		Dim g = e.Graphics
		Dim f = tabCtl.Font
		Dim sb As New SolidBrush(Color.Black)
		Dim tabBnds As RectangleF = tabCtl.GetTabRect(e.Index)

		'Adjust to selected tab
		If (tabCtl.SelectedIndex = e.Index) Then
			' Both branches create a new Font, so the Dispose at the end never disposes the
			' control's own font.
			f = New Font(f, FontStyle.Bold)
			sb.Color = Color.Blue
		Else
			f = New Font(f, FontStyle.Regular)
		End If


		'Check for error falgs
		If tabCtl.TabPages(e.Index).Tag > 0 Then
			sb.Color = Color.Red
		End If

		'Draw text
		Dim sf = New StringFormat With {
	.Alignment = StringAlignment.Center,
	.LineAlignment = StringAlignment.Center
}
		g.DrawString(tabCtl.TabPages(e.Index).Text, f, sb, tabBnds, sf)
		sf.Dispose()
		sb.Dispose()
		f.Dispose()

	End Sub


#Region "Error Handling Code"
	Private Sub tmrErrorProvider_Tick(sender As System.Object, e As System.EventArgs) Handles tmrErrorProvider.Tick
		' The timer is paused while the tick runs and restarted at its end, so the next check
		' starts a full interval after this one finishes.
		tmrErrorProvider.Stop()

		' Get current device indexes
		SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
		SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

		If SelectedDeviceIndex <> -1 Then
			If GlobalVariables.Use8BitAddress Then
				' In 8-bit mode the 7-bit address is doubled, so 0x2C is shown as "0x58"; PadLeft
				' keeps at least two hex digits, so 0x5 shows as "0x05".
				Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
			Else
				Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
			End If
		End If

		' The states are checked in priority order: no device, form errors, lost communication,
		' then all clear.
		If SelectedDeviceIndex = -1 Then
			'  No devices selected
			For Each c As Control In Controls
				c.Enabled = False
			Next
			SetWarning(btnWrite, "Select a valid device in the Main Window.")
			SetWarning(btnRefresh, "Select a valid device in the Main Window.")
		ElseIf CheckErrors() Then
			'  Errors exist on form
			For Each c As Control In Controls
				c.Enabled = True
			Next
			btnWrite.Enabled = False
			SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
			btnRefresh.Enabled = True
			SetWarning(btnRefresh, Nothing)

		ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
			'  Device is offline, disable btnWrite and btnRefresh
			For Each c As Control In Controls
				c.Enabled = True
			Next
			btnWrite.Enabled = False
			SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
			btnRefresh.Enabled = False
			SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
		Else
			'  No problems - enable all forms
			For Each c As Control In Controls
				c.Enabled = True
			Next

			SetWarning(btnWrite, Nothing)
			SetWarning(btnRefresh, Nothing)
		End If
		' A repaint is forced so the header colours reflect the Tag values CheckErrors just set.
		tbcTopLevel.Refresh()
		tmrErrorProvider.Start()
	End Sub
	''' <summary>
	''' Every top-level tab's Tag is reset to 0 and set to 1 if any control inside it carries an
	''' ErrorProvider1 message; the function returns True if any tab has one.
	''' </summary>
	Private Function CheckErrors() As Boolean
		Dim tpLoopARates As TabPage
		Dim ctrl As Control
		Dim returnErr As Boolean = False
		Dim tabErr As Boolean = False

		For Each tpLoopARates In tbcTopLevel.TabPages
			tpLoopARates.Tag = 0
			For Each ctrl In tpLoopARates.Controls
				'  Check for errors
				CheckErrors(ctrl, returnErr, tabErr)
				If tabErr Then
					tpLoopARates.Tag = 1
				End If
				' tabErr is cleared after each control, but a Tag already set to 1 stays set for
				' the rest of that tab.
				tabErr = False
			Next
		Next
		Return returnErr
	End Function

	''' <summary>
	''' Types are matched exactly, so only a plain TabControl or GroupBox is searched; nested tab
	''' pages get their own Tag and also raise the caller's tabError.
	''' </summary>
	Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
		Dim controlType As Type = controlItem.GetType()

		If controlType Is GetType(TabControl) Then
			Dim tabCtl As TabControl = CType(controlItem, TabControl)
			For Each tp As TabPage In tabCtl.TabPages
				Dim errFound = False
				tp.Tag = 0
				For Each ctl As Control In tp.Controls
					' Recursive call through each control

					CheckErrors(ctl, formError, errFound)
				Next
				If errFound Then
					tp.Tag = 1
					tabError = True
				End If
			Next
		ElseIf controlType Is GetType(GroupBox) Then
			Dim gb As GroupBox
			gb = controlItem

			' Recursive call 
			For Each ctl As Control In gb.Controls
				CheckErrors(ctl, formError, tabError)
			Next


		Else
			' Only ErrorProvider1 messages count, so WarningProvider entries such as the
			' pulse-width notes don't disable Write.
			If ErrorProvider1.GetError(controlItem).Length > 0 Then
				tabError = True
				formError = True
			End If
		End If
	End Sub

	''' <summary>
	''' Every descendant, not just direct children, gets a 25-pixel offset and middle-right
	''' alignment.
	''' </summary>
	Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
		For Each ctrl As Control In controls
			Provider.SetIconPadding(ctrl, 25)
			Provider.SetIconAlignment(ctrl, ErrorIconAlignment.MiddleRight)
			setIconPadding(Provider, ctrl.Controls)
		Next
	End Sub
	''' <summary>
	''' Error and warning are both cleared; with clearChildren the method descends one level only,
	''' because children are called with False.
	''' </summary>
	Private Sub ClearMessages(ByRef targetControl As System.Windows.Forms.Control, Optional clearChildren As Boolean = False)
		SetError(targetControl, "")
		SetWarning(targetControl, "")

		Application.DoEvents()
		If clearChildren Then
			If targetControl.HasChildren Then
				For Each controlChild As Control In targetControl.Controls
					ClearMessages(controlChild, False)
				Next
			End If
		End If
	End Sub

	''' <summary>
	''' Non-empty error strings are appended to the caller's list depth-first, with each parent
	''' before its children.
	''' </summary>
	Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, errors As List(Of String))
		For Each ctl As Control In controls
			Dim err As String = provider.GetError(ctl)
			If err.Length > 0 Then
				errors.Add(err)
			End If

			ErrorProviderErrorsList(provider, ctl.Controls, errors)
		Next
	End Sub


	Private Function GetError(sender As Object) As String
		Return ErrorProvider1.GetError(sender)
	End Function
	Private Sub SetError(sender As Object, errorString As String)
		ErrorProvider1.SetError(sender, errorString)
	End Sub
	Private Sub SetWarning(sender As Object, warningString As String)
		WarningProvider.SetError(sender, warningString)
	End Sub
#End Region

	''' <summary>
	''' Keys are control names and values are register fields, so shared routines can find a
	''' control's register by its Name.
	''' </summary>
	Private Sub BuildControlDictionary()
		' Build controldictionary which is Used by common routines to UpDateRegisters
		controlDictionary.Add(nudLoopADutyCycle.Name, Sierra.LP0_FORCE_DUTY)
		controlDictionary.Add(nudLoopBDutyCycle.Name, Sierra.LP1_FORCE_DUTY)

		controlDictionary.Add(cboLsfetOnTime.Name, Sierra.PWM_CBOOT_LOW_TIME)
		controlDictionary.Add(cboCbootRefreshRate.Name, Sierra.PWM_CBOOT_REFRESH_RATE)
		controlDictionary.Add(cboPwmTriStateType.Name, Sierra.DRIVER_HIZ_TYPE_SEL)

		controlDictionary.Add(cboLoopAMinHiZ.Name, Sierra.LP0_PWM_MIN_THIZ)
		controlDictionary.Add(cboLoopAMinToffTime.Name, Sierra.LP0_PWM_MIN_TOFF)
		controlDictionary.Add(cboLoopAMinPulseWidth.Name, Sierra.LP0_PWM_MIN_TON)

		controlDictionary.Add(cboLoopBMinHiZ.Name, Sierra.LP1_PWM_MIN_THIZ)
		controlDictionary.Add(cboLoopBMinToffTime.Name, Sierra.LP1_PWM_MIN_TOFF)
		controlDictionary.Add(cboLoopBMinPulseWidth.Name, Sierra.LP1_PWM_MIN_TON)

		controlDictionary.Add(chkEnableAutoPhaseDetect.Name, Sierra.AUTO_PH_DETECT_EN)
		controlDictionary.Add(chkLoopACbootRefresh.Name, Sierra.LP0_CBOOT_EN)
		controlDictionary.Add(chkLoopAUseDoubleDriver.Name, Sierra.LP0_DOUBLER_MODE_N_CFG)

		controlDictionary.Add(chkLoopBCbootRefresh.Name, Sierra.LP1_CBOOT_EN)
		controlDictionary.Add(chkLoopBUseDoubleDriver.Name, Sierra.LP1_DOUBLER_MODE_N_CFG)
		controlDictionary.Add(chkTmonWaitOK.Name, Sierra.WAIT_FOR_TEMP_OK)

	End Sub
	Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
	 cboLoopBMinPulseWidth.SelectedIndexChanged,
	 cboLoopBMinToffTime.SelectedIndexChanged, cboLoopBMinHiZ.SelectedIndexChanged, cboLoopAMinPulseWidth.SelectedIndexChanged,
	 cboLoopAMinToffTime.SelectedIndexChanged, cboLoopAMinHiZ.SelectedIndexChanged, cboPwmTriStateType.SelectedIndexChanged,
	 cboCbootRefreshRate.SelectedIndexChanged, cboLsfetOnTime.SelectedIndexChanged, cboLoopAOpenLoopPh2.SelectedIndexChanged,
	 cboLoopAOpenLoopPh1.SelectedIndexChanged, cboLoopAOpenLoopPh8.SelectedIndexChanged, cboLoopAOpenLoopPh7.SelectedIndexChanged,
	 cboLoopAOpenLoopPh6.SelectedIndexChanged, cboLoopAOpenLoopPh5.SelectedIndexChanged, cboLoopAOpenLoopPh4.SelectedIndexChanged,
	 cboLoopAOpenLoopPh3.SelectedIndexChanged, cboLoopAOpenLoopBehavior.SelectedIndexChanged, cboLoopBOpenLoopPh4.SelectedIndexChanged,
	 cboLoopBOpenLoopPh3.SelectedIndexChanged, cboLoopBOpenLoopPh2.SelectedIndexChanged, cboLoopBOpenLoopPh1.SelectedIndexChanged,
	 cboLoopBOpenLoopBehavior.SelectedIndexChanged

		' Changes before FormLoaded is set are ignored, so loading values does not flag errors or
		' mark the form as edited.
		If FormLoaded = True Then
			Dim cboObject As ComboBox = DirectCast(sender, ComboBox)
			Dim errMsg As String = ""

			' An empty selection sets an error, which makes CheckErrors disable Write on the next
			' timer tick.
			If cboObject.SelectedIndex = -1 Then
				errMsg = "Select a valid item"
			Else
				errMsg = ""
			End If

			If cboObject.Name = cboLoopAMinPulseWidth.Name Then
				' Indexes 0 to 2 warn and index 3 clears the warning; an empty selection (-1) also
				' gets the warning.
				If cboObject.SelectedIndex < 3 Then
					SetWarning(cboObject, "Loop A Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
				Else
					SetWarning(cboObject, "")
				End If
			ElseIf cboObject.Name = cboLoopBMinPulseWidth.Name Then
				If cboObject.SelectedIndex < 3 Then
					SetWarning(cboObject, "Loop B Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
				Else
					SetWarning(cboObject, "")
				End If
			End If

			' Passing "" clears any error an earlier selection set.
			SetError(cboObject, errMsg)
			' The "*" marks unsaved edits until Refresh resets the text.
			btnWrite.Text = "Write to device*"
		End If
	End Sub
End Class
