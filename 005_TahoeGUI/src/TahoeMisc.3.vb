' Keeps a device settings form in step with the selected device and with its own validation state.
' A timer tick re-reads the selected device, sets the window title, calls CheckErrors and then
' enables or disables controls and the write and refresh buttons. CheckErrors sets each tab page's
' Tag to 0 or 1, and the owner-drawn tab headers read that Tag to show a page with errors in red.
' Edits mark pending writes on the write button, and ErrorProvider1 and WarningProvider hold error
' and warning texts separately. RefreshForm reads the loop mode and phase counts, shows only the
' phase rows in use, then refreshes every enabled control on each page.
Option Explicit On
Imports System.Collections.Generic

Partial Public Class TahoeMisc
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Draws each tab header's text itself. The selected tab is bold blue and the others are regular
  ''' black; red overrides either colour when the page's Tag, set by CheckErrors, is above zero.
  ''' </summary>
  Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
    Dim g As Graphics = e.Graphics
    Dim ctrl As TabControl
    Dim font As Font
    Dim foreBrush As SolidBrush
    Dim tabTextArea As RectangleF

    ctrl = CType(sender, TabControl)
    font = ctrl.Font
    foreBrush = New SolidBrush(Color.Black)
    ' GetTabRect gives an integer Rectangle, widened here to RectangleF so the text can be centred
    ' inside the whole header area.
    tabTextArea = CType(ctrl.GetTabRect(e.Index), RectangleF)

    If ctrl.SelectedIndex = e.Index Then
      ' A new Font is made in both branches, so the Dispose at the end frees this copy and never
      ' the control's own shared Font.
      font = New Font(font, FontStyle.Bold)
      foreBrush.Color = Color.Blue
    Else
      font = New Font(font, FontStyle.Regular)

    End If

    ' Tested after the selection colour, so a page with errors is red even while it is selected.
    If ctrl.TabPages(e.Index).Tag > 0 Then foreBrush.Color = Color.Red


    Dim stringFlags As New StringFormat
    stringFlags.Alignment = StringAlignment.Center
    stringFlags.LineAlignment = StringAlignment.Center
    g.DrawString(ctrl.TabPages(e.Index).Text, font, foreBrush, tabTextArea, _
                 stringFlags)
    stringFlags.Dispose()
    foreBrush.Dispose()
    font.Dispose()
  End Sub

  ''' <summary>
  ''' Stopping at entry and restarting at exit makes the next interval count from the end of this
  ''' pass, so passes cannot pile up when the work is slow.
  ''' </summary>
  Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick
    tmrErrorProvider.Stop()

    ' Copies the global selection into the form's own fields so later methods use the same indices
    ' as this pass.
    SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
    SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

    If SelectedDeviceIndex <> -1 Then
      ' In 8-bit mode the stored address is doubled before display, so 0x2A shows as 0x54. PadLeft
      ' keeps two hex digits, so 0x5 shows as 05.
      If GlobalVariables.Use8BitAddress = True Then
        Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
      Else
        Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
      End If
    End If

    ' The states are tested in order: no device, a form error, online with i2cOK at 0, then
    ' normal. A form error therefore takes priority over lost communication.
    If SelectedDeviceIndex = -1 Then
      ' Every top-level control is disabled, the buttons included; the warnings tell the user why.
      For Each c As Control In Me.Controls
        c.Enabled = False
      Next
      SetWarning(btnWrite, "Select a valid device in the Main Window.")

      SetWarning(btnRefresh, "Select a valid device in the Main Window.")

    ElseIf CheckErrors() Then
      For Each c As Control In Me.Controls
        c.Enabled = True
      Next
      ' The loop above re-enabled btnWrite, so it must be disabled again after the loop.
      btnWrite.Enabled = False
      SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

      btnRefresh.Enabled = True
      SetWarning(btnRefresh, Nothing)
    ElseIf GlobalVariables.OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
      For Each c As Control In Me.Controls
        c.Enabled = True
      Next
      btnWrite.Enabled = False
      SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
      btnRefresh.Enabled = False
      SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
    Else
      For Each c As Control In Me.Controls
        c.Enabled = True
      Next
      SetWarning(btnWrite, Nothing)
      SetWarning(btnRefresh, Nothing)
    End If

    ' Forces the tab headers to repaint with the Tags that CheckErrors just set.
    tbcTopLevel.Refresh()
    tmrErrorProvider.Start()
  End Sub

  ''' <summary>
  ''' Walks each top-level page, resets its Tag to 0 and sets it to 1 if any control beneath it has
  ''' ErrorProvider1 text. It returns True if an error exists anywhere; warnings do not count.
  ''' </summary>
  Private Function CheckErrors() As Boolean
    Dim itsSender As TabPage
    Dim formError As Boolean = False
    Dim tabError As Boolean = False

    For Each Parent As TabPage In tbcTopLevel.TabPages
      itsSender = Parent
      itsSender.Tag = 0
      For Each c As Object In itsSender.Controls
        CheckErrors(c, formError, tabError)
        ' tabError is cleared after each control, but once a page's Tag is 1 it stays 1 for the
        ' rest of this pass.
        If tabError = True Then itsSender.Tag = 1
        tabError = False
      Next
    Next

    Return formError
  End Function
  ''' <summary>
  ''' Only TabControl and GroupBox are searched further. Any other control, container or not, is
  ''' judged only by its own ErrorProvider1 text.
  ''' </summary>
  Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
    Dim controlType As Type = controlItem.GetType
    Dim ctl As Control
    Dim grp As GroupBox

    If controlType = GetType(TabControl) Then
      Dim thisTabControl As TabControl = controlItem
      For Each page As TabPage In thisTabControl.TabPages
        ' A Dim without an initializer inside a loop keeps its value from the last pass in VB, so
        ' the explicit reset is needed to stop one page's error leaking into the next.
        Dim pageError As Boolean
        pageError = False
        page.Tag = 0
        For Each c As Control In page.Controls
          CheckErrors(c, formError, pageError)
        Next
        ' A nested page gets its own Tag, and its error also marks the enclosing page through
        ' tabError.
        If pageError Then
          page.Tag = 1
          tabError = True
        End If

      Next
    ElseIf controlType = GetType(GroupBox) Then
      grp = CType(controlItem, GroupBox)
      For Each ctl In grp.Controls
        CheckErrors(ctl, formError, tabError)
      Next ctl
    ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
      tabError = True
      formError = True
    End If
  End Sub

  ''' <summary>
  ''' Recurses through every descendant, placing each error icon 25 pixels out at the middle right
  ''' of its control.
  ''' </summary>
  Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
    For Each c As Control In controls
      Provider.SetIconPadding(c, 25)
      Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
      setIconPadding(Provider, c.Controls)
    Next c
  End Sub

  ''' <summary>
  ''' Clears both error and warning text. With clearChildren set, only direct children are cleared,
  ''' because the recursive call passes False.
  ''' </summary>
  Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
    SetError(targetControl, "")
    SetWarning(targetControl, "")
    ' Lets queued window messages, such as repaints of the removed icons, run before going on.
    Application.DoEvents()
    If clearChildren = True Then
      If targetControl.HasChildren Then
        For Each k As Control In targetControl.Controls
          ClearMessages(k, False)
        Next k
      End If
    End If
  End Sub

  ''' <summary>
  ''' Collects error texts depth-first, each parent before its children, into the caller's list;
  ''' controls with empty text add nothing.
  ''' </summary>
  Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
    Dim errorText As String
    For Each c As Control In controls
      errorText = provider.GetError(c)
      If errorText.Length > 0 Then
        errors.Add(errorText)
      End If
      ErrorProviderErrorsList(provider, c.Controls, errors)
    Next c
  End Sub

  Private Function GetError(ByVal sender As Object) As String
    Return ErrorProvider1.GetError(sender)
  End Function

  Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
    ErrorProvider1.SetError(sender, errorString)
  End Sub
  ''' <summary>
  ''' Warnings go to a separate provider, so CheckErrors never counts them as errors.
  ''' </summary>
  Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    WarningProvider.SetError(sender, warningString)
  End Sub

  ''' <summary>
  ''' Keys are control Names and values are Tahoe register identifiers, so a control can be matched
  ''' to its register by name.
  ''' </summary>
  Private Sub BuildControlDictionary()
    ControlDictionary.Add(nudLoopADutyCycle.Name, Tahoe.LP0_FORCE_DUTY)
    ControlDictionary.Add(nudLoopBDutyCycle.Name, Tahoe.LP1_FORCE_DUTY)

    ControlDictionary.Add(cboLsfetOnTime.Name, Tahoe.PWM_CBOOT_LOW_TIME)
    ControlDictionary.Add(cboCbootRefreshFunction.Name, Tahoe.PWM_CBOOT_FSW_CNT)
    ControlDictionary.Add(cboPwmTriStateType.Name, Tahoe.DRIVER_HIZ_TYPE_SEL)

    ControlDictionary.Add(cboLoopAMinHiZ.Name, Tahoe.LP0_PWM_MIN_THIZ)
    ControlDictionary.Add(cboLoopAMinToffTime.Name, Tahoe.LP0_PWM_MIN_TOFF)
    ControlDictionary.Add(cboLoopAMinPulseWidth.Name, Tahoe.LP0_PWM_MIN_TON)

    ControlDictionary.Add(cboLoopBMinHiZ.Name, Tahoe.LP1_PWM_MIN_THIZ)
    ControlDictionary.Add(cboLoopBMinToffTime.Name, Tahoe.LP1_PWM_MIN_TOFF)
    ControlDictionary.Add(cboLoopBMinPulseWidth.Name, Tahoe.LP1_PWM_MIN_TON)

    ControlDictionary.Add(nudLoopAIsenGainPh1.Name, Tahoe.CH1_APC)
    ControlDictionary.Add(nudLoopAIsenGainPh2.Name, Tahoe.CH2_APC)
    ControlDictionary.Add(nudLoopAIsenGainPh3.Name, Tahoe.CH3_APC)
    ControlDictionary.Add(nudLoopAIsenGainPh4.Name, Tahoe.CH4_APC)
    ControlDictionary.Add(nudLoopAIsenGainPh5.Name, Tahoe.CH5_APC)
    ControlDictionary.Add(nudLoopAIsenGainPh6.Name, Tahoe.CH6_APC)
    ControlDictionary.Add(nudLoopAIsenGainPh7.Name, Tahoe.CH7_APC)
    ControlDictionary.Add(nudLoopAIsenGainPh8.Name, Tahoe.CH8_APC)

    ControlDictionary.Add(nudLoopBIsenGainPh1.Name, Tahoe.CH8_APC)
    ControlDictionary.Add(nudLoopBIsenGainPh3.Name, Tahoe.CH6_APC)
    ControlDictionary.Add(nudLoopBIsenGainPh4.Name, Tahoe.CH5_APC)

  End Sub

  ''' <summary>
  ''' One handler serves every combo box. Nothing happens until FormLoaded, so filling the combos
  ''' during loading does not mark the form as changed.
  ''' </summary>
  Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBOpenLoopPh4.SelectedIndexChanged, cboLoopBOpenLoopPh3.SelectedIndexChanged, cboLoopBOpenLoopPh2.SelectedIndexChanged, cboLoopBOpenLoopPh1.SelectedIndexChanged, cboLoopAOpenLoopPh1.SelectedIndexChanged, cboLoopAOpenLoopPh8.SelectedIndexChanged, cboLoopAOpenLoopPh7.SelectedIndexChanged, cboLoopAOpenLoopPh6.SelectedIndexChanged, cboLoopAOpenLoopPh5.SelectedIndexChanged, cboLoopAOpenLoopPh4.SelectedIndexChanged, cboLoopAOpenLoopPh3.SelectedIndexChanged, cboLoopAOpenLoopPh2.SelectedIndexChanged, cboLoopBOpenLoopBehavior.SelectedIndexChanged, cboLoopAOpenLoopBehavior.SelectedIndexChanged, cboLsfetOnTime.SelectedIndexChanged, cboCbootRefreshFunction.SelectedIndexChanged, cboPwmTriStateType.SelectedIndexChanged, cboLoopBMinHiZ.SelectedIndexChanged, cboLoopBMinToffTime.SelectedIndexChanged, cboLoopBMinPulseWidth.SelectedIndexChanged, cboLoopAMinHiZ.SelectedIndexChanged, cboLoopAMinToffTime.SelectedIndexChanged, cboLoopAMinPulseWidth.SelectedIndexChanged
    If FormLoaded Then
      Dim cbo As ComboBox
      Dim msg As String = ""

      cbo = CType(sender, ComboBox)

      ' An index of -1 means no item is chosen; that becomes an error, which keeps btnWrite
      ' disabled on the next tick.
      If (cbo.SelectedIndex = -1) Then
        msg = "Select a valid item"
      Else
        msg = ""

      End If

      ' Controls are told apart by Name. For the two minimum pulse width combos, indices 0 to 2
      ' raise a warning and index 3 or above clears it.
      If (cbo.Name = cboLoopAMinPulseWidth.Name) Then
        If cbo.SelectedIndex < 3 Then
          SetWarning(cbo, "Loop A Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
        Else
          SetWarning(cbo, "")
        End If

      ElseIf (cbo.Name = cboLoopBMinPulseWidth.Name) Then
        If cbo.SelectedIndex < 3 Then
          SetWarning(cbo, "Loop B Min Pulse Width can not be less than 40nS if you Power Stage is Traveler/Voyager/BigRock")
        Else
          SetWarning(cbo, "")
        End If

      End If

      ' The error is set after the warning, so a combo can show both at once.
      SetError(cbo, msg)
      ' The trailing asterisk marks changes not yet written to the device.
      btnWrite.Text = "Write to device*"

    End If

  End Sub

  ''' <summary>
  ''' Numeric edits only mark a pending write; their ranges are left to the NumericUpDown itself.
  ''' </summary>
  Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopADutyCycle.ValueChanged, nudLoopBDutyCycle.ValueChanged, nudLoopAIsenGainPh1.ValueChanged, nudLoopBIsenGainPh2.ValueChanged, nudLoopAIsenGainPh2.ValueChanged, nudLoopBIsenGainPh3.ValueChanged, nudLoopAIsenGainPh3.ValueChanged, nudLoopBIsenGainPh4.ValueChanged, nudLoopAIsenGainPh4.ValueChanged, nudLoopAIsenGainPh5.ValueChanged, nudLoopAIsenGainPh6.ValueChanged, nudLoopAIsenGainPh7.ValueChanged, nudLoopAIsenGainPh8.ValueChanged, nudLoopBIsenGainPh1.ValueChanged
    If FormLoaded Then
      btnWrite.Text = "Write to device*"
    End If
  End Sub

  ''' <summary>
  ''' If the user left the typed text of the box empty, it is refilled from Value. With
  ''' DecimalPlaces 2 the pattern is "0.00", so 1.5 shows as 1.50.
  ''' </summary>
  Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopADutyCycle.Leave, nudLoopBDutyCycle.Leave, nudLoopAIsenGainPh1.Leave, nudLoopBIsenGainPh2.Leave, nudLoopAIsenGainPh2.Leave, nudLoopBIsenGainPh3.Leave, nudLoopAIsenGainPh3.Leave, nudLoopBIsenGainPh4.Leave, nudLoopAIsenGainPh4.Leave, nudLoopAIsenGainPh5.Leave, nudLoopAIsenGainPh6.Leave, nudLoopAIsenGainPh7.Leave, nudLoopAIsenGainPh8.Leave, nudLoopBIsenGainPh1.Leave
    Dim nud As NumericUpDown = CType(sender, NumericUpDown)
    If nud.Controls(1).Text = "" Then
      nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
    End If
  End Sub

  ''' <summary>
  ''' Reads LOOP_MODE and both maximum phase counts through GetRegisterValue, then sets the title
  ''' and shows only the phase rows in use.
  ''' </summary>
  Private Sub RefreshForm()

    SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
    SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

    loop_mode = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)
    Dim loopANumPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX)
    Dim loopBNumPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)

    If GlobalVariables.Use8BitAddress = True Then
      Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
    Else
      Me.Text = "Misc - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
    End If


    ' The comparison groups as (loop_mode = 1) = True. Loop B's groups are disabled, and its
    ' behaviour error cleared, so a hidden error cannot keep btnWrite disabled.
    If loop_mode = 1 = True Or loopBNumPhases = 0 Then
      grpLoopBOpenLoop.Enabled = False
      grpLoopBDriver.Enabled = False
      grpLoopBIsenGain.Enabled = False
      SetError(cboLoopBOpenLoopBehavior, "")
    Else
      grpLoopBOpenLoop.Enabled = True
      grpLoopBDriver.Enabled = True
      grpLoopBIsenGain.Enabled = True
    End If

    ' The four lists run in parallel: index i is phase i+1 in each of them.
    Dim loopAOpenLoopLabelList As New List(Of Label)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh1)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh2)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh3)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh4)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh5)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh6)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh7)
    loopAOpenLoopLabelList.Add(lblLoopAOpenLoopPh8)

    Dim loopAOpenLoopComboList As New List(Of ComboBox)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh1)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh2)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh3)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh4)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh5)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh6)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh7)
    loopAOpenLoopComboList.Add(cboLoopAOpenLoopPh8)

    Dim loopAIsenGainLabelList As New List(Of Label)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh1)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh2)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh3)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh4)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh5)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh6)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh7)
    loopAIsenGainLabelList.Add(lblLoopAIsenGainPh8)

    Dim loopAIsenGainNudList As New List(Of NumericUpDown)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh1)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh2)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh3)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh4)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh5)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh6)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh7)
    loopAIsenGainNudList.Add(nudLoopAIsenGainPh8)

    If True Then
      For i As Integer = 0 To loopAOpenLoopLabelList.Count - 1 Step 1
        ' For example, with 3 phases rows 0 to 2 are shown and rows 3 to 7 hidden. A count of 0
        ' hides all rows, and a count above 8 shows all eight.
        If i <= loopANumPhases - 1 Then
          loopAOpenLoopLabelList(i).Visible = True
          loopAOpenLoopLabelList(i).Enabled = True
          loopAOpenLoopComboList(i).Visible = True
          loopAOpenLoopComboList(i).Enabled = True
          loopAIsenGainLabelList(i).Visible = True
          loopAIsenGainLabelList(i).Enabled = True
          loopAIsenGainNudList(i).Visible = True
          loopAIsenGainNudList(i).Enabled = True
        Else
          loopAOpenLoopLabelList(i).Visible = False
          loopAOpenLoopLabelList(i).Enabled = False
          loopAOpenLoopComboList(i).Visible = False
          loopAOpenLoopComboList(i).Enabled = False
          ' CheckErrors still reads hidden controls, so errors on hidden rows are cleared here.
          SetError(loopAOpenLoopComboList(i), "")
          loopAIsenGainLabelList(i).Visible = False
          loopAIsenGainLabelList(i).Enabled = False
          loopAIsenGainNudList(i).Visible = False
          loopAIsenGainNudList(i).Enabled = False
        End If
      Next

      Dim loopBOpenLoopLabelList As New List(Of Label)
      loopBOpenLoopLabelList.Add(lblLoopBOpenLoopPh1)
      loopBOpenLoopLabelList.Add(lblLoopBOpenLoopPh2)
      loopBOpenLoopLabelList.Add(lblLoopBOpenLoopPh3)
      loopBOpenLoopLabelList.Add(lblLoopBOpenLoopPh4)


      Dim loopBOpenLoopComboList As New List(Of ComboBox)
      loopBOpenLoopComboList.Add(cboLoopBOpenLoopPh1)
      loopBOpenLoopComboList.Add(cboLoopBOpenLoopPh2)
      loopBOpenLoopComboList.Add(cboLoopBOpenLoopPh3)
      loopBOpenLoopComboList.Add(cboLoopBOpenLoopPh4)

      Dim loopBIsenGainLabelList As New List(Of Label)
      loopBIsenGainLabelList.Add(lblLoopBIsenGainPh1)
      loopBIsenGainLabelList.Add(lblLoopBIsenGainPh2)
      loopBIsenGainLabelList.Add(lblLoopBIsenGainPh3)
      loopBIsenGainLabelList.Add(lblLoopBIsenGainPh4)


      Dim loopBIsenGainNudList As New List(Of NumericUpDown)
      loopBIsenGainNudList.Add(nudLoopBIsenGainPh1)
      loopBIsenGainNudList.Add(nudLoopBIsenGainPh2)
      loopBIsenGainNudList.Add(nudLoopBIsenGainPh3)
      loopBIsenGainNudList.Add(nudLoopBIsenGainPh4)


      ' Loop B has four rows and follows the same rule, driven by loopBNumPhases.
      For i As Integer = 0 To loopBOpenLoopLabelList.Count - 1 Step 1
        If i <= loopBNumPhases - 1 Then
          loopBOpenLoopLabelList(i).Visible = True
          loopBOpenLoopLabelList(i).Enabled = True
          loopBOpenLoopComboList(i).Visible = True
          loopBOpenLoopComboList(i).Enabled = True
          loopBIsenGainLabelList(i).Visible = True
          loopBIsenGainLabelList(i).Enabled = True
          loopBIsenGainNudList(i).Visible = True
          loopBIsenGainNudList(i).Enabled = True
        Else
          loopBOpenLoopLabelList(i).Visible = False
          loopBOpenLoopLabelList(i).Enabled = False
          loopBOpenLoopComboList(i).Visible = False
          loopBOpenLoopComboList(i).Enabled = False
          SetError(loopBOpenLoopComboList(i), "")
          loopBIsenGainLabelList(i).Visible = False
          loopBIsenGainLabelList(i).Enabled = False
          loopBIsenGainNudList(i).Visible = False
          loopBIsenGainNudList(i).Enabled = False
        End If
      Next



    End If

    ' Only enabled direct children of each page go to the single-argument RefreshForm, so Loop B
    ' groups disabled above are skipped.
    For Each tp As TabPage In tbcTopLevel.TabPages
      For Each cntrol As Control In tp.Controls
        If cntrol.Enabled Then
          RefreshForm(cntrol)
        End If
      Next
    Next
  End Sub
End Class
