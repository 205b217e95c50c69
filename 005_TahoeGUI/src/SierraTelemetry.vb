' Shows telemetry and filter settings for the device selected in the main window. It loads
' register values into controls, writes edits back through UsbCommandModule and polls live
' readings into two list views. ControlDictionary ties each input control's Name to its register,
' and RefreshForm and UpdateRegisters walk tab controls and group boxes recursively down to the
' leaf controls that use it. tmrErrorProvider copies the selected indexes, sets which controls are
' enabled and marks tabs with errors, while timerTelemetry fills readings, min/max values and
' fault lists. Load must build the dictionary and the list rows before the first refresh and the
' first tick.
Partial Public Class SierraTelemetry
#Region "Variables"

  ' Dictionary that is used to match the control item to the Register Enum.
  Private ControlDictionary As New Dictionary(Of String, RegisterClass)

  ''' <summary>
  ''' Stays False until the end of Load. Until then, ValueChanged handlers skip their bandwidth and
  ''' block-size math, and the VisibleChanged refresh does not run before ControlDictionary is
  ''' filled.
  ''' </summary>
  Private FormLoaded As Boolean = False

  ''' <summary>
  ''' Holds the main form's default instance WithEvents, so its PropertyChanged events reach
  ''' RegisterUpdate_Event; assigning another object here would move that subscription to it.
  ''' </summary>
  Public WithEvents RegisterUpdate As MainForm = frmMain
#End Region

#Region "Select Device and Groups"

  ''' <summary>
  ''' Copies of GlobalVariables.SelectedDeviceIndex and SelectedGroupIndex, refreshed by RefreshForm
  ''' and the error-provider tick. Every register read and write in this form uses these copies, and
  ''' a device index of -1 means nothing is selected.
  ''' </summary>
  Private SelectedDeviceIndex As Integer = 0
  Private SelectedGroupIndex As Integer = 0

#End Region

  Private btnInputReset As Button
  Private btnLoopAReset As Button
  Private btnLoopBReset As Button
  Private dicSierraFaults As Dictionary(Of Integer, String)

#Region "Form event functions"
#Region "Property Changed"

  ''' <summary>
  ''' Reloads every control when the main form raises PropertyChanged for the Sierra name; other
  ''' property names are ignored, so unrelated changes cost no register reads.
  ''' </summary>
  Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
    If e.PropertyName = "Sierra" Then
      RefreshForm()
    End If
  End Sub
  Private Sub SierraOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
    ' The FormLoaded test keeps this from running before Load has filled ControlDictionary, whose
    ' Item lookups would otherwise throw KeyNotFoundException.
    If Me.Visible And FormLoaded Then RefreshForm()
  End Sub
#End Region


  Private Sub SierraTelemetry_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    ' determine the padding for the ErrorProvider Icon based on the size %
    setIconPadding(Me.ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
    ' Both providers get the same 25-pixel, right-aligned padding on every nested control, so a
    ' warning icon and an error icon appear in the same spot beside a control.
    setIconPadding(WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
    ' errWriteButton is a third provider, used only for the result of UpdateRegisters, so its icon
    ' sits just 5 pixels from the write button.
    Me.errWriteButton.SetIconPadding(Me.btnWrite, 5)

    ' The dictionary must exist before RefreshForm, because RefreshForm looks up each input
    ' control by Name. Calling BuildControlDictionary a second time would throw ArgumentException
    ' on the duplicate keys.
    Call BuildControlDictionary()
    Call RefreshForm()

    ' Owner drawing routes tab painting through TabControl_DrawItem, which is where the red error
    ' colour and the bold selected tab come from.
    Me.tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

    ' From here on this timer keeps enabled states, warnings and tab colours current; unlike
    ' timerTelemetry, it is not stopped when the form is hidden.
    Me.tmrErrorProvider.Start()

    ' The list view rows must exist before timerTelemetry starts, because UpdateBasic and
    ' ClearTelemetry write into fixed row and subitem positions.
    GenerateBasicTelemetryList()
    CheckDeviceStatus = True
    Me.timerTelemetry.Enabled = True
    Me.timerTelemetry.Start()
    ' Set last, after the first RefreshForm, so the ValueChanged events raised while loading
    ' values skip their recalculation and the asterisk.
    FormLoaded = True
  End Sub

  Protected Overrides ReadOnly Property CreateParams As CreateParams
    Get
      Dim cp As CreateParams = MyBase.CreateParams
      ' WS_EX_COMPOSITED makes Windows paint the window and all its children through an off-screen
      ' buffer, which cuts flicker from the frequent tab and list redraws.
      cp.ExStyle = cp.ExStyle Or &H2000000 ' WS_EX_COMPOSITED
      Return cp
    End Get
  End Property

#End Region
#Region "Buttons Click"
  Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
    ' UpdateRegisters sends the values and reports any failure on errWriteButton. The notification
    ' then carries the Sierra name that RegisterUpdate_Event filters on, so this form reloads
    ' after the write.
    Call UpdateRegisters()
    frmMain.NotifyPropertyChanged("Sierra")
  End Sub
  Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
    Call RefreshForm()
    ' RefreshForm returns early when no device is selected, so the write error and the asterisk
    ' are cleared here rather than left to it.
    Me.errWriteButton.SetError(Me.btnWrite, "")
    Me.btnWrite.Text = "Write to device"

  End Sub
#End Region
#Region "Tab Drawing"
  ' Enables each tab item to be different colors...

  Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbcTopLevel.DrawItem
    Dim inTabCtrl As TabControl = DirectCast(sender, TabControl)
    Dim g As Graphics = e.Graphics
    Dim inFont As Font = inTabCtrl.Font
    Dim txtBrsh As New SolidBrush(Color.Black)
    ' GetTabRect gives the tab's pixel bounds, and the StringFormat set below centres the text in
    ' them both ways.
    Dim r As RectangleF = CType(inTabCtrl.GetTabRect(e.Index), RectangleF)
    Dim sf As StringFormat

    'Set the font and text color
    If inTabCtrl.SelectedIndex = e.Index Then
      ' Both branches create a new Font, so the Dispose at the end releases only this copy and
      ' never the TabControl's own font.
      inFont = New Font(inFont, FontStyle.Bold)
      txtBrsh.Color = Color.Blue
    Else
      inFont = New Font(inFont, FontStyle.Regular)
    End If
    ' CheckErrors sets Tag to 1 on pages that hold an error, and red overrides the blue of the
    ' selected tab. A Tag never set compares as zero, so that tab draws normally.
    If inTabCtrl.TabPages.Item(e.Index).Tag > 0 Then
      txtBrsh.Color = Color.Red
    End If


    'Define Text Format
    sf = New StringFormat
    sf.Alignment = StringAlignment.Center
    sf.LineAlignment = StringAlignment.Center
    'Draw the Tab Text
    g.DrawString(inTabCtrl.TabPages.Item(e.Index).Text, inFont, txtBrsh, r, sf)
    ' The brush, the format and the font copy are all created on each draw call, so each is
    ' disposed here instead of building up over repeated repaints.
    sf.Dispose()
    txtBrsh.Dispose()
    inFont.Dispose()
  End Sub

#End Region

#Region "Error Provider"

  Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

    ' Stopping first means the interval counts from the end of each pass, so a slow pass never has
    ' another tick queued behind it.
    Me.tmrErrorProvider.Stop()

    ' The form follows whatever the main window has selected at this moment; every register call
    ' in the form uses these fields.
    SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
    SelectedGroupIndex = GlobalVariables.SelectedGroupIndex


    If SelectedDeviceIndex <> -1 Then
      If GlobalVariables.Use8BitAddress Then
        ' With Use8BitAddress the stored address is doubled before printing, so 0x40 (64) shows as
        ' 0x80. PadLeft keeps one-digit results two wide, so 0xA shows as 0x0A.
        Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
      Else
        Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
      End If
    End If

    ' Four states are tested in order: no device, an error on some control, online mode with i2cOK
    ' at zero, and otherwise normal. Only the form's top-level controls are toggled, so Enabled
    ' flags set on nested controls, such as the Loop B groups or the phase selectors, are kept.
    If SelectedDeviceIndex = -1 Then ' Update the form and disable everything
      For Each ctrl As Control In Me.Controls
        ctrl.Enabled = False
      Next
      SetWarning(Me.btnWrite, "Select a valid device in the Main Window.")
      SetWarning(Me.btnRefresh, "Select a valid device in the Main Window.")
    ElseIf CheckErrors() Then

      For Each ctrl As Control In Me.Controls
        ctrl.Enabled = True
      Next
      ' CheckErrors also refreshes every tab page's Tag for the repaint below. Only ErrorProvider1
      ' entries count, so warnings never block writing.
      btnWrite.Enabled = False

      SetWarning(Me.btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")

      btnRefresh.Enabled = True

      SetWarning(Me.btnRefresh, Nothing)
    ElseIf OnLineMode And GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
      For Each ctrl As Control In Me.Controls
        ctrl.Enabled = True
      Next

      ' Writing and refreshing both need the device, so both are blocked while its i2cOK is zero
      ' in online mode; the rest of the window stays usable.
      btnWrite.Enabled = False

      SetWarning(Me.btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")

      btnRefresh.Enabled = False

      SetWarning(Me.btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
    Else ' Allow the user to change the items on this control
      For Each ctrl As Control In Me.Controls
        ctrl.Enabled = True
      Next

      SetWarning(Me.btnWrite, Nothing)
      SetWarning(Me.btnRefresh, Nothing)
    End If

    ' Forces the owner-drawn tabs to repaint with the Tag values CheckErrors has just set.
    Me.tbcTopLevel.Refresh()
    tmrErrorProvider.Start()

  End Sub
  ''' <summary>
  ''' Resets each top-level tab page's Tag to 0 and sets it to 1 when any control on the page
  ''' carries ErrorProvider1 text. Returns True when at least one control anywhere has such text.
  ''' </summary>
  Private Function CheckErrors() As Boolean
    Dim inTabPage As TabPage
    Dim controlItem As Control

    Dim formError As Boolean = False
    Dim tabError As Boolean = False


    For Each inTabPage In Me.tbcTopLevel.TabPages
      ' Tag doubles as the error flag that TabControl_DrawItem reads: 0 for a clean page, 1 for a
      ' page with at least one error.
      inTabPage.Tag = 0
      For Each controlItem In inTabPage.Controls
        CheckErrors(controlItem, formError, tabError)
        If tabError = True Then
          inTabPage.Tag = 1
        End If
        tabError = False ' Reset the error flag
      Next
    Next
    Return formError
  End Function
  ''' <summary>
  ''' Recurses by exact type. A nested TabControl sets 1 or 0 on each of its own pages and passes
  ''' any error up through tabError, a GroupBox just passes on its children, and any other control
  ''' counts when ErrorProvider1 holds non-empty text for it. Because GetType must match exactly, a
  ''' class derived from TabControl or GroupBox is treated as a leaf.
  ''' </summary>
  Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
    Dim c As Type
    Dim inControl As Control
    Dim iTabControl As TabControl
    Dim iTabPage As TabPage
    Dim iGroupBox As GroupBox
    Dim blnError As Boolean

    c = controlItem.GetType()

    If c Is GetType(TabControl) Then

      iTabControl = DirectCast(controlItem, TabControl)

      For Each iTabPage In iTabControl.TabPages

        ' Reset for each nested page, so that page's Tag reflects only its own controls, while
        ' tabError carries the result up to the caller.
        blnError = False

        For Each inControl In iTabPage.Controls
          CheckErrors(inControl, formError, blnError)
        Next

        If blnError = True Then
          iTabPage.Tag = 1
          tabError = True
        Else
          iTabPage.Tag = 0
        End If

      Next

    ElseIf c Is GetType(GroupBox) Then

      iGroupBox = DirectCast(controlItem, GroupBox)

      For Each inControl In iGroupBox.Controls
        CheckErrors(inControl, formError, tabError)
      Next
    ElseIf ErrorProvider1.GetError(controlItem).Length > 0 Then
      ' tabError marks the page being walked and formError the whole form; nothing inside this
      ' recursion sets either back to False.
      tabError = True
      formError = True
    End If
  End Sub
  ''' <summary>
  ''' Walks the whole control tree depth-first and gives every descendant the same padding and
  ''' alignment, containers included.
  ''' </summary>
  Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
    Dim currentControl As Control

    For Each currentControl In controls
      Provider.SetIconPadding(currentControl, 25) 'sets padding to 25 pixels
      Provider.SetIconAlignment(currentControl, ErrorIconAlignment.MiddleRight)
      setIconPadding(Provider, currentControl.Controls) ' recursive call
    Next
  End Sub
  ''' <summary>
  ''' Clears both error and warning text on targetControl and, when clearChildren is set, on every
  ''' descendant. Application.DoEvents after each clear lets pending messages and other handlers run
  ''' before the next control is visited.
  ''' </summary>
  Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
    Dim inControl As Control

    SetError(targetControl, "")
    SetWarning(targetControl, "")
    Application.DoEvents()

    If clearChildren And targetControl.HasChildren Then
      For Each inControl In targetControl.Controls
        ClearMessages(inControl, clearChildren)
      Next

    End If
  End Sub
  ''' <summary>
  ''' Appends every non-empty error from the provider to the caller's list, visiting each control
  ''' before its children, so parents come ahead of their nested controls. The list is not cleared
  ''' first.
  ''' </summary>
  Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
    Dim control As Control
    Dim format As String ' the format passed to the function

    For Each control In controls
      format = provider.GetError(control)
      If format.Length > 0 Then
        errors.Add(format) 'add the error to the list
      End If

      ErrorProviderErrorsList(provider, control.Controls, errors) 'recursive call
    Next
  End Sub
  ''' <summary>
  ''' These helpers cast sender with CType, which throws InvalidCastException for anything that is
  ''' not a Control, despite the Object parameter.
  ''' </summary>
  Private Function GetError(ByVal sender As Object) As String
    Return ErrorProvider1.GetError(CType(sender, Control))
  End Function
  Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
    ErrorProvider1.SetError(CType(sender, Control), errorString)
  End Sub
  ''' <summary>
  ''' Warnings go to a second provider, so CheckErrors, which reads only ErrorProvider1, treats them
  ''' as advisory.
  ''' </summary>
  Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
    WarningProvider.SetError(CType(sender, Control), warningString)
  End Sub
#End Region


#Region "Validating and Changed Events"

  ''' <summary>
  ''' Recomputes the derived read-only value for the NumericUpDown that changed and adds an asterisk
  ''' to the write button, but only after Load. A loop's rate fs is 50000 divided by the product of
  ''' that loop's NPH_MAX and OSRATE registers, so 4 and 2 give 6250.
  ''' </summary>
  Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopASlowFilter.ValueChanged, nudLoopBSlowFilter.ValueChanged, nudInputFilter.ValueChanged, nudLoopASvidIoutFilter.ValueChanged, nudLoopBSvidIoutFilter.ValueChanged


    Dim nud As NumericUpDown = CType(sender, NumericUpDown)
    Dim LP0_KFP_SLOW_INDEX As Integer
    Dim LP1_KFP_SLOW_INDEX As Integer
    Dim LP0_FAST_NUM_AVG As Integer
    Dim LP1_FAST_NUM_AVG As Integer
    Dim FAST_NUM_AVG As Integer
    Dim LP0_NPH_MAX As Integer, LP1_NPH_MAX As Integer
    Dim LP0_OSRATE As Integer, LP1_OSRATE As Integer
    Dim fs As Single, DF As Single
    Dim DF_msb As Integer

    ' Registers are fetched from UsbCommandModule for the current group and device on every change
    ' event, so the math uses the latest stored NPH_MAX and OSRATE.
    LP0_KFP_SLOW_INDEX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KFP_SLOW_INDEX)
    LP1_KFP_SLOW_INDEX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KFP_SLOW_INDEX)

    LP0_FAST_NUM_AVG = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FAST_NUM_AVG)
    LP1_FAST_NUM_AVG = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FAST_NUM_AVG)
    FAST_NUM_AVG = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.FAST_NUM_AVG)

    LP0_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
    LP1_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
    LP0_OSRATE = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE)
    LP1_OSRATE = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE)

    If Me.FormLoaded Then
      Select Case nud.Name
        Case Me.nudLoopASlowFilter.Name
          fs = 50000 / (LP0_NPH_MAX * LP0_OSRATE)
          ' The bits 2–4 field selects the form of DF. When the field is zero, DF is the low two
          ' bits over 1024, so a value of 2 gives 2/1024. Otherwise DF = (4 + low bits) × 2^(field
          ' − 1) / 1024, so a value of 9 (field 2, low bits 1) gives 5 × 2 / 1024 ≈ 0.00977.
          If (CLng(Me.nudLoopASlowFilter.Value) \ 4 And 7) = 0 Then
            DF = (CLng(Me.nudLoopASlowFilter.Value) And 3) / 1024.0F
          Else
            DF_msb = (CLng(Me.nudLoopASlowFilter.Value) \ 4) And 7            ' integer division
            DF = (4 + CSng(Me.nudLoopASlowFilter.Value Mod 4)) * 2 ^ (DF_msb - 1) / 1024.0
          End If
          ' The acos argument reduces to 1 − DF²/(2(1 − DF)), and 6.28318 is 2π. With fs 6250 and
          ' DF ≈ 0.00977, the argument is about 0.999952, acos is about 0.00981 and the box shows
          ' about 9.76; a DF of 0 shows 0.
          Me.txtLoopASlowFilterBW.Text = Format(fs / 6.28318 * Math.Acos((4 * (1 - DF) - (1 - DF) ^ 2 - 1) / (2 * (1 - DF))), "0.0000")
        Case Me.nudLoopBSlowFilter.Name
          fs = 50000 / (LP1_NPH_MAX * LP1_OSRATE)
          If (CLng(Me.nudLoopBSlowFilter.Value) \ 4 And 7) = 0 Then
            DF = (CLng(Me.nudLoopBSlowFilter.Value) And 3) / 1024.0F
          Else
            DF_msb = (CLng(Me.nudLoopBSlowFilter.Value) \ 4) And 7
            DF = (4 + CSng(Me.nudLoopBSlowFilter.Value Mod 4)) * 2 ^ (DF_msb - 1) / 1024.0
          End If
          Me.txtLoopBSlowFilterBW.Text = Format(fs / 6.28318 * Math.Acos((4 * (1 - DF) - (1 - DF) ^ 2 - 1) / (2 * (1 - DF))), "0.0000")
        Case Me.nudLoopASvidIoutFilter.Name
          fs = 50000 / (LP0_NPH_MAX * LP0_OSRATE)
          ' Block size is 8 × 2^n divided by fs, so n = 3 with fs 6250 gives 64/6250, shown as
          ' 0.0102.
          Me.txtLoopAIoutBlockSize.Text = Format(8 * 2 ^ Convert.ToDouble(Me.nudLoopASvidIoutFilter.Value) / fs, "0.0000")
        Case Me.nudLoopBSvidIoutFilter.Name
          fs = 50000 / (LP1_NPH_MAX * LP1_OSRATE)
          Me.txtLoopBIoutBlockSize.Text = Format(8 * 2 ^ Convert.ToDouble(Me.nudLoopBSvidIoutFilter.Value) / fs, "0.0000")
        Case Me.nudInputFilter.Name
          ' The input path divides by a fixed 250 instead of a loop rate, so n = 2 gives 32/250 =
          ' 0.128.
          Me.txtInputBlockSize.Text = Format(8 * 2 ^ Convert.ToDouble(Me.nudInputFilter.Value) / 250, "0.000")
      End Select

      ' Marks unsaved edits; RefreshForm and btnRefresh put back the plain caption.
      Me.btnWrite.Text = "Write to device*"
    End If

  End Sub
  Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopASlowFilter.Leave, nudLoopBSlowFilter.Leave, nudInputFilter.Leave, nudLoopASvidIoutFilter.Leave, nudLoopBSvidIoutFilter.Leave
    Dim nud As NumericUpDown = CType(sender, NumericUpDown)
    ' Added this to fix a bug In that the Textbox that Is used To enter values Is 0 right after opening the screen


    If nud.Controls(1).Text = "" Then
      ' An empty edit box is refilled from Value, using a pattern with DecimalPlaces zeros after
      ' the point, so with two places a Value of 3.5 shows as 3.50 and the box is never left
      ' blank.
      nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
    End If

  End Sub

  ''' <summary>
  ''' Each key is a control Name that RefreshForm and UpdateRegisters look up with Item, which
  ''' throws KeyNotFoundException for a missing name. So every CheckBox, NumericUpDown and ComboBox
  ''' those walks reach must be listed here. Add throws on a duplicate name, which is why this runs
  ''' only once, from Load.
  ''' </summary>
  Private Sub BuildControlDictionary()
    Me.ControlDictionary.Add(Me.nudLoopASlowFilter.Name, SierraRegisterModule.Sierra.LP0_KFP_SLOW_INDEX)
    Me.ControlDictionary.Add(Me.nudLoopASvidIoutFilter.Name, SierraRegisterModule.Sierra.LP0_FAST_NUM_AVG)
    Me.ControlDictionary.Add(Me.nudLoopBSlowFilter.Name, SierraRegisterModule.Sierra.LP1_KFP_SLOW_INDEX)
    Me.ControlDictionary.Add(Me.nudLoopBSvidIoutFilter.Name, SierraRegisterModule.Sierra.LP1_FAST_NUM_AVG)
    Me.ControlDictionary.Add(Me.nudInputFilter.Name, SierraRegisterModule.Sierra.FAST_NUM_AVG)

    Me.ControlDictionary.Add(Me.cboInputSelection.Name, SierraRegisterModule.Sierra.LPD_HILO_MARK_SEL)

    Me.ControlDictionary.Add(Me.cboLoopASignalSelection.Name, SierraRegisterModule.Sierra.LP0_HILO_MARK_SEL)
    Me.ControlDictionary.Add(Me.cboLoopAPhaseSelection.Name, SierraRegisterModule.Sierra.LP0_IPH_PHASE_SEL)
    Me.ControlDictionary.Add(Me.cboLoopBSignalSelection.Name, SierraRegisterModule.Sierra.LP1_HILO_MARK_SEL)
    Me.ControlDictionary.Add(Me.cboLoopBPhaseSelection.Name, SierraRegisterModule.Sierra.LP1_IPH_PHASE_SEL)
  End Sub
  ''' <summary>
  ''' RefreshForm also raises this when it sets each box, but it restores the caption after every
  ''' control, so only user changes leave the asterisk.
  ''' </summary>
  Private Sub cbo_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopASignalSelection.SelectedIndexChanged, cboLoopAPhaseSelection.SelectedIndexChanged, cboLoopBSignalSelection.SelectedIndexChanged, cboLoopBPhaseSelection.SelectedIndexChanged, cboInputSelection.SelectedIndexChanged
    btnWrite.Text = "Write to device*"
  End Sub
#End Region


#Region ":: Refresh / Draw Form ::"
  ''' <summary>
  '''   Grabs the data from the boards structure and loads it into the form
  '''   Can be called from either a Group, Device or Nothing selected in the main form
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub RefreshForm()
    Dim NPH_Max As Integer
    SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
    SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
    ' There is nothing to load without a device; in that case the error-provider tick disables the
    ' form and shows the warnings.
    If SelectedDeviceIndex = -1 Then Exit Sub

    ' Only Loop B's phase count is read here. Zero disables the four Loop B group boxes, and
    ' because the walk below skips disabled controls, their contents are neither reloaded nor
    ' recalculated while disabled.
    NPH_Max = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)

    ' refresh the caption for this control
    If GlobalVariables.Use8BitAddress Then
      Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
    Else
      Me.Text = "Telemetry - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
    End If
    If NPH_Max = 0 Then
      Me.grpLoopBFaults.Enabled = False
      Me.grpLoopBIoutFilter.Enabled = False
      Me.grpLoopBSlowFilter.Enabled = False
      Me.grpLoopBEnvelop.Enabled = False
    Else
      Me.grpLoopBFaults.Enabled = True
      Me.grpLoopBIoutFilter.Enabled = True
      Me.grpLoopBSlowFilter.Enabled = True
      Me.grpLoopBEnvelop.Enabled = True
    End If
    ' Loop all the Tab Pages on the form
    For Each inTabPage As TabPage In Me.tbcTopLevel.TabPages
      ' Loop all the controls on each intab page
      For Each inControl As Control In inTabPage.Controls
        ' Do not refresh the controls if they are disabled
        If inControl.Enabled Then Call RefreshForm(inControl)
      Next
    Next
  End Sub
  ''' <summary>
  ''' This function gets called every time the form is refreshed.
  ''' It gets a list of all the controls on the form then, identifies them,
  '''   when an actual control is found it will write the value of the register
  '''   associated with the device to the control 
  ''' </summary>
  ''' <param name="controlItem"></param>
  ''' <remarks></remarks>
  Private Sub RefreshForm(ByRef controlItem As Control)
    ' Declare all the local variables...These are used for calculating and Verifying actual values
    Dim LP0_KFP_SLOW_INDEX As Integer
    Dim LP1_KFP_SLOW_INDEX As Integer
    Dim LP0_FAST_NUM_AVG As Integer
    Dim LP1_FAST_NUM_AVG As Integer
    Dim FAST_NUM_AVG As Integer
    Dim LP0_NPH_MAX As Integer, LP1_NPH_MAX As Integer
    Dim LP0_OSRATE As Integer, LP1_OSRATE As Integer
    Dim fs As Single, DF As Single
    Dim DF_msb As Integer

    ' All nine registers are read on every call, container controls included, before the control's
    ' type is checked.
    LP0_KFP_SLOW_INDEX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_KFP_SLOW_INDEX)
    LP1_KFP_SLOW_INDEX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_KFP_SLOW_INDEX)

    LP0_FAST_NUM_AVG = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_FAST_NUM_AVG)
    LP1_FAST_NUM_AVG = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_FAST_NUM_AVG)
    FAST_NUM_AVG = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.FAST_NUM_AVG)

    LP0_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
    LP1_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)
    LP0_OSRATE = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_OSRATE)
    LP1_OSRATE = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE)

    ' Dispatch is on the exact runtime type, so subclasses and other containers such as panels are
    ' not descended into, and the controls inside them are never loaded.
    Dim c As Type = controlItem.GetType()

    ' Declare all the different types of Child Controls
    ' If no Child controls exists then these will sit as null
    Dim inCheckBox As CheckBox ' Or Some other Control
    Dim inControl As Control
    Dim inTabControl As TabControl
    Dim inTabPage As TabPage
    Dim inGroupBox As GroupBox
    Dim inNumericUpDown As NumericUpDown
    Dim inComboBox As ComboBox
    Dim RC As RegisterClass

    ' Based on the type of control passed in, fill out the data correctly
    If c Is GetType(TabControl) Then

      inTabControl = DirectCast(controlItem, TabControl)

      For Each inTabPage In inTabControl.TabPages
        For Each inControl In inTabPage.Controls

          ' Do not refresh the controls if they are disabled
          If inControl.Enabled Then Call RefreshForm(inControl)

        Next
      Next
    ElseIf c Is GetType(GroupBox) Then
      inGroupBox = DirectCast(controlItem, GroupBox)

      For Each inControl In inGroupBox.Controls
        ' Do not refresh the controls if they are disabled
        If inControl.Enabled Then RefreshForm(inControl)
      Next

    ElseIf c Is GetType(CheckBox) Then

      ' The check box mirrors its register through Int2Bln.
      RC = ControlDictionary.Item(controlItem.Name)
      inCheckBox = DirectCast(controlItem, CheckBox)
      inCheckBox.Checked = Int2Bln(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC))

    ElseIf c Is GetType(NumericUpDown) Then

      RC = ControlDictionary.Item(controlItem.Name)

      inNumericUpDown = DirectCast(controlItem, NumericUpDown)
      ' UtilityModule.SetValue receives the control and the raw register value, and whatever text
      ' it returns becomes that control's warning. The Select below then recomputes the matching
      ' derived text box with the same formulas as nud_ValueChanged.
      SetWarning(inNumericUpDown, UtilityModule.SetValue(inNumericUpDown, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC)))
      Select Case controlItem.Name
        Case Me.nudLoopASlowFilter.Name
          fs = 50000 / (LP0_NPH_MAX * LP0_OSRATE)
          If (CLng(Me.nudLoopASlowFilter.Value) \ 4 And 7) = 0 Then
            DF = (CLng(Me.nudLoopASlowFilter.Value) And 3) / 1024.0F
          Else
            DF_msb = (CLng(Me.nudLoopASlowFilter.Value) \ 4) And 7   ' integer division
            DF = (4 + CSng(Me.nudLoopASlowFilter.Value Mod 4)) * 2 ^ (DF_msb - 1) / 1024.0
          End If
          Me.txtLoopASlowFilterBW.Text = Format(fs / 6.28318 * Math.Acos((4 * (1 - DF) - (1 - DF) ^ 2 - 1) / (2 * (1 - DF))), "0.0000")
        Case Me.nudLoopBSlowFilter.Name
          fs = 50000 / (LP1_NPH_MAX * LP1_OSRATE)
          If (CLng(Me.nudLoopBSlowFilter.Value) \ 4 And 7) = 0 Then
            DF = (CLng(Me.nudLoopBSlowFilter.Value) And 3) / 1024.0F
          Else
            DF_msb = (CLng(Me.nudLoopBSlowFilter.Value) \ 4) And 7
            DF = (4 + CSng(Me.nudLoopBSlowFilter.Value Mod 4)) * 2 ^ (DF_msb - 1) / 1024.0
          End If
          Me.txtLoopBSlowFilterBW.Text = Format(fs / 6.28318 * Math.Acos((4 * (1 - DF) - (1 - DF) ^ 2 - 1) / (2 * (1 - DF))), "0.0000")
        Case Me.nudLoopASvidIoutFilter.Name
          fs = 50000 / (LP0_NPH_MAX * LP0_OSRATE)
          Me.txtLoopAIoutBlockSize.Text = Format(8 * 2 ^ Convert.ToDouble(Me.nudLoopASvidIoutFilter.Value) / fs, "0.0000")
        Case Me.nudLoopBSvidIoutFilter.Name
          fs = 50000 / (LP1_NPH_MAX * LP1_OSRATE)
          Me.txtLoopBIoutBlockSize.Text = Format(8 * 2 ^ Convert.ToDouble(Me.nudLoopBSvidIoutFilter.Value) / fs, "0.0000")
        Case Me.nudInputFilter.Name
          Me.txtInputBlockSize.Text = Format(8 * 2 ^ Convert.ToDouble(Me.nudInputFilter.Value) / 250, "0.0000")
        Case Else
          ' Reached only by a NumericUpDown in ControlDictionary other than the five named above.
          ' The shown value is raw × Delta + Offset, with signed registers first passed through
          ' UInt2Int along with RC.Length; for example, Delta 0.5 and Offset 10 turn a raw 6 into
          ' 13.
          If RC.Signed Then
            SetValue(inNumericUpDown, UInt2Int(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC), RC.Length) * RC.Delta + RC.Offset)
          Else
            SetValue(inNumericUpDown, UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC) * RC.Delta + RC.Offset)
          End If
      End Select

    ElseIf c Is GetType(ComboBox) Then

      RC = ControlDictionary.Item(controlItem.Name)
      inComboBox = DirectCast(controlItem, ComboBox)

      ' The register value doubles as the list index, so each ComboBox's item order must follow
      ' the register's numbering.
      Dim value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC)
      Select Case inComboBox.Name ' Safeguards to fix misselections
        Case Me.cboLoopASignalSelection.Name, Me.cboLoopBSignalSelection.Name
          ' Signal selectors accept register values 1 to 4 as indexes; anything else, such as 6,
          ' falls back to index 0.
          If value >= 1 And value <= 4 Then
            inComboBox.SelectedIndex = value
          Else
            inComboBox.SelectedIndex = 0
          End If
        Case Me.cboLoopAPhaseSelection.Name, Me.cboLoopBPhaseSelection.Name
          ' Phase selectors accept 1 to 8 the same way, and any other value selects index 0.
          If value >= 1 And value <= 8 Then
            inComboBox.SelectedIndex = value
          Else
            inComboBox.SelectedIndex = 0
          End If
        Case Else
          Try
            ' Setting SelectedIndex past the item count throws ArgumentOutOfRangeException. The
            ' catch blanks the box and marks it, CheckErrors then reports the mark, and writing is
            ' blocked until a refresh loads a listed value and clears the mark.
            inComboBox.SelectedIndex = value
            SetError(inComboBox, "")
          Catch ex As Exception
            'The value was inconsistent with the available values
            'just use -1 and denote an error
            inComboBox.SelectedIndex = -1
            SetError(inComboBox, "Select a valid item")
          End Try
      End Select


    ElseIf c Is GetType(TextBox) Then

    End If
    ' Runs at the end of every call, so it removes the asterisk that ValueChanged and
    ' SelectedIndexChanged add while values are loaded.
    Me.btnWrite.Text = "Write to device"
  End Sub

#End Region

#Region ":: Update Form ::"
  ''' <summary>
  '''   Updates the registers based on the value that the user enters into the control
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub UpdateRegisters()
    Dim Result As Integer

    ' Only controls on tabFilter are collected. NumericUpDown and ComboBox registers are added to
    ' this list after their new values are stored, then written together and read back.
    Dim commandList As New List(Of RegisterClass)

    ' Generate the list
    For Each inControl As Control In Me.tabFilter.Controls
      UpdateRegisters(inControl, commandList)
    Next

    ' write the list to USBHID
    Result = UsbCommandModule.WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

    ' Read back the registers that were written to
    If Result = 0 Then Result = UsbCommandModule.ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

    ' Result 0 means the write, and the read-back if it ran, both returned 0. The read-back is
    ' skipped when the write already failed. -1 gets the USB message, and any other value gets the
    ' I2C message.
    If Result = 0 Then
      Me.errWriteButton.SetError(Me.btnWrite, "")
    ElseIf Result = -1 Then
      Me.errWriteButton.SetError(Me.btnWrite, "Check USB cable connections.")
    Else
      Me.errWriteButton.SetError(Me.btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
    End If
  End Sub
  ''' <summary>
  ''' Based on an item passed in to the routine, it determines the best course of action by
  '''   calling the correct Bus communication.
  '''   If the control is a form or tabs, it will break it down further until it get to an
  '''   actual control
  ''' </summary>
  ''' <param name="controlItem">Control Item to process</param>
  ''' <remarks></remarks>
  Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
    ' Walks the same tree as RefreshForm in the other direction: each value is stored with
    ' UpdateRegisterValue, and NumericUpDown and ComboBox registers are also added to commandList.
    ' A CheckBox value is stored but not added to commandList.
    Dim c As Type = controlItem.GetType()

    ' Declare all the different types of Child Controls
    ' If no Child controls exists then these will sit as null
    Dim inCheckBox As CheckBox ' Or some other control item
    Dim inControl As Control
    Dim inTabControl As TabControl
    Dim inTabPage As TabPage
    Dim inGroupBox As GroupBox
    Dim inNumericUpDown As NumericUpDown
    Dim inComboBox As ComboBox
    Dim RC As RegisterClass

    ' Based on the type of control passed in, fill out the data correctly
    If c Is GetType(TabControl) Then

      inTabControl = DirectCast(controlItem, TabControl)

      For Each inTabPage In inTabControl.TabPages
        For Each inControl In inTabPage.Controls
          UpdateRegisters(inControl, commandList)
        Next
      Next

    ElseIf c Is GetType(GroupBox) Then

      inGroupBox = DirectCast(controlItem, GroupBox)

      For Each inControl In inGroupBox.Controls
        UpdateRegisters(inControl, commandList)
      Next

    ElseIf c Is GetType(CheckBox) Then

      Dim bcu As String = controlItem.Name
      RC = ControlDictionary.Item(controlItem.Name)
      inCheckBox = DirectCast(controlItem, CheckBox)
      ' Bln2Int turns the check state into the stored register value.
      UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC, Bln2Int(inCheckBox.Checked))

    ElseIf c Is GetType(NumericUpDown) Then

      RC = ControlDictionary.Item(controlItem.Name)
      commandList.Add(RC)
      inNumericUpDown = DirectCast(controlItem, NumericUpDown)
      ' CInt rounds halves to the nearest even integer, so a Value of 2.5 is stored as 2.
      UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC, CInt(inNumericUpDown.Value))

    ElseIf c Is GetType(ComboBox) Then

      RC = ControlDictionary.Item(controlItem.Name)
      commandList.Add(RC)
      inComboBox = DirectCast(controlItem, ComboBox)
      ' The selected index is stored directly as the register value, matching how RefreshForm uses
      ' that value as SelectedIndex. A box that RefreshForm left at -1 also carries an error, and
      ' that error keeps the write button disabled.
      UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RC, inComboBox.SelectedIndex)

    ElseIf c Is GetType(TextBox) Then

    End If

  End Sub
  ''' <summary>
  '''   Handles the Visible event triggered when user toggles the Telemety window through the main menu
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub SierraTelemetry_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
    ' Telemetry polling runs only while the window is visible; hiding it through btnClose or the
    ' closing override stops the timer and clears CheckDeviceStatus.
    If Me.Visible = True Then
      CheckDeviceStatus = True
      Me.timerTelemetry.Enabled = True
      Me.timerTelemetry.Start()
    Else
      CheckDeviceStatus = False
      Me.timerTelemetry.Enabled = False
      Me.timerTelemetry.Stop()
    End If

  End Sub
#End Region


#Region ":: Telemetry ::"
  '
  Private Sub GenerateBasicTelemetryList()

    ' Builds fixed row layouts that UpdateBasic and ClearTelemetry index by position. lvwCommon
    ' rows 0–2 are Vin, Iin and Pin. lvwLoop rows 0–4 are Vout, Iout, Pout, Temp and Vaux, and
    ' rows 5–12 are phases Ø1 to Ø8, with Loop A in subitem 1 and Loop B in subitem 2. Calling it
    ' twice would add duplicate columns and rows.
    Dim thisItem As ListViewItem

    lvwCommon.Columns.Add("", 76, HorizontalAlignment.Center)
    lvwCommon.Columns.Add("Value", 125, HorizontalAlignment.Center)

    lvwCommon.Items.Add("Vin").SubItems.Add("0 V")
    lvwCommon.Items.Add("Iin").SubItems.Add("0 A")
    lvwCommon.Items.Add("Pin").SubItems.Add("0 W")

    lvwLoop.Columns.Add("", 50, HorizontalAlignment.Center)
    lvwLoop.Columns.Add("Loop A", 90, HorizontalAlignment.Center)
    lvwLoop.Columns.Add("Loop B", 90, HorizontalAlignment.Center)

    thisItem = lvwLoop.Items.Add("Vout")
    thisItem.SubItems.Add("0 V")
    thisItem.SubItems.Add("0 V")

    thisItem = lvwLoop.Items.Add("Iout")
    thisItem.SubItems.Add("0 A")
    thisItem.SubItems.Add("0 A")

    thisItem = lvwLoop.Items.Add("Pout")
    thisItem.SubItems.Add("0 W")
    thisItem.SubItems.Add("0 W")

    thisItem = lvwLoop.Items.Add("Temp")
    thisItem.SubItems.Add("25° C")
    thisItem.SubItems.Add("25° C")

    thisItem = lvwLoop.Items.Add("Vaux")
    thisItem.SubItems.Add("0 V")
    thisItem.SubItems.Add("0 V")

    ' Eight phase rows are created, so the phase loops elsewhere expect an NPH_MAX of at most 8.
    For i As Integer = 0 To 7
      thisItem = lvwLoop.Items.Add("Ø" & (i + 1).ToString)
      thisItem.SubItems.Add("")
      thisItem.SubItems.Add("")

    Next

  End Sub

  Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)

    ' Overriding this event so avoid the form being closed and "hidden" instead.
    If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then e.Cancel = True
    ' Cancel is set before the base call so FormClosing subscribers see it. Closes caused by
    ' Windows shutdown, Application.Exit or the owner form closing are let through.
    MyBase.OnFormClosing(e)

    ' Hide runs even when the close goes ahead. When the close is cancelled, the same instance
    ' stays alive and can be shown again with its state intact.
    Me.Hide()
    CheckDeviceStatus = False

    Me.timerTelemetry.Stop()

  End Sub

  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    ' Hiding raises VisibleChanged, which stops the telemetry timer.
    Me.Hide()

  End Sub

  Private Sub timerTelemetry_Tick(sender As Object, e As System.EventArgs) Handles timerTelemetry.Tick


    ' fix for bug when switching offline and you get prop overflow error
    Me.timerTelemetry.Stop()
    If SelectedDeviceIndex <> -1 Then


      ' Live values are shown only when the device's i2cOK is 2 and TotalDevices is above zero;
      ' otherwise the displays reset to zero text. With no device selected, nothing is touched.
      If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 2 And TotalDevices > 0 Then

        UpdateBasic()
        UpdateMinMax()
        UpdateFaults()

      Else
        ClearTelemetry()
      End If
    End If

    Me.timerTelemetry.Start()

  End Sub

  Private Sub UpdateBasic()
    Dim LP0_NPH_MAX As Integer, LP1_NPH_MAX As Integer
    Dim i As Integer

    ' The phase counts decide how many phase rows each column fills; rows past the count keep
    ' their previous text.
    LP0_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
    LP1_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)

    lvwCommon.Items(0).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Vin, "0.00") & " V"
    lvwCommon.Items(1).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Iin, "0.000") & " A"
    lvwCommon.Items(2).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Pin, "0.000") & " W"

    lvwLoop.Items(0).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVout, "0.000") & " V"
    lvwLoop.Items(1).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAIout, "0.000") & " A"
    lvwLoop.Items(2).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPout, "0.000") & " W"
    lvwLoop.Items(3).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopATemp, "0.0") & "° C"
    lvwLoop.Items(4).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAVaux, "0.000") & " V"

    ' Row i+5 holds phase i, so an LP0_NPH_MAX of 4 fills rows 5 to 8.
    For i = 0 To LP0_NPH_MAX - 1
      lvwLoop.Items(i + 5).SubItems(1).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAPhaseCurrent(i), "0.000") & " A"
    Next

    ' With no Loop B phases, subitem 2 is blanked on rows 0–3, and then the i+4 loop blanks rows
    ' 4–12, which covers Vaux and all eight phase rows.
    If LP1_NPH_MAX = 0 Then
      lvwLoop.Items(0).SubItems(2).Text = ""
      lvwLoop.Items(1).SubItems(2).Text = ""
      lvwLoop.Items(2).SubItems(2).Text = ""
      lvwLoop.Items(3).SubItems(2).Text = ""

      For i = 0 To 8
        lvwLoop.Items(i + 4).SubItems(2).Text = ""
      Next


    Else
      lvwLoop.Items(0).SubItems(2).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVout, "0.000") & " V"
      lvwLoop.Items(1).SubItems(2).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBIout, "0.000") & " A"
      lvwLoop.Items(2).SubItems(2).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPout, "0.000") & " W"
      lvwLoop.Items(3).SubItems(2).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBTemp, "0.0") & "° C"
      lvwLoop.Items(4).SubItems(2).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBVaux, "0.000") & " V"

      ' B Phase Current
      For i = 0 To LP1_NPH_MAX - 1
        lvwLoop.Items(i + 5).SubItems(2).Text = Format(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBPhaseCurrent(i), "0.000") & " A"
      Next

    End If

  End Sub

  Private Sub ClearTelemetry()
    Dim LP0_NPH_MAX As Integer, LP1_NPH_MAX As Integer
    Dim i As Integer

    ' Uses the same phase counts as UpdateBasic, so it resets exactly the rows UpdateBasic fills;
    ' it then blanks the min/max boxes and empties both fault lists.
    LP0_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_NPH_MAX)
    LP1_NPH_MAX = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX)

    lvwCommon.Items(0).SubItems(1).Text = "0.00 V"
    lvwCommon.Items(1).SubItems(1).Text = "0.000 A"
    lvwCommon.Items(2).SubItems(1).Text = "0.000 W"

    lvwLoop.Items(0).SubItems(1).Text = "0.000 V"
    lvwLoop.Items(1).SubItems(1).Text = "0.000 A"
    lvwLoop.Items(2).SubItems(1).Text = "0.000 W"
    lvwLoop.Items(3).SubItems(1).Text = "0.0 °C"
    lvwLoop.Items(4).SubItems(1).Text = "0.000 V"

    For i = 0 To LP0_NPH_MAX - 1
      lvwLoop.Items(i + 5).SubItems(1).Text = "0.000 A"
    Next

    If LP1_NPH_MAX = 0 Then
      lvwLoop.Items(0).SubItems(2).Text = ""
      lvwLoop.Items(1).SubItems(2).Text = ""
      lvwLoop.Items(2).SubItems(2).Text = ""
      lvwLoop.Items(3).SubItems(2).Text = ""

      For i = 0 To 8
        lvwLoop.Items(i + 4).SubItems(2).Text = ""
      Next


    Else
      lvwLoop.Items(0).SubItems(2).Text = "0.000 V"
      lvwLoop.Items(1).SubItems(2).Text = "0.000 A"
      lvwLoop.Items(2).SubItems(2).Text = "0.000 W"
      lvwLoop.Items(3).SubItems(2).Text = "0.0 °C"
      lvwLoop.Items(4).SubItems(2).Text = "0.000 V"

      ' B Phase Current
      For i = 0 To LP1_NPH_MAX - 1
        lvwLoop.Items(i + 5).SubItems(2).Text = "0.000 A"
      Next
    End If

    txtInputMax.Text = ""
    txtInputMin.Text = ""
    lblInputMaxUnit.Text = ""
    lblInputMinUnit.Text = ""

    txtLoopAMax.Text = ""
    txtLoopAMin.Text = ""
    lblLoopAMaxUnit.Text = ""
    lblLoopAMinUnit.Text = ""

    txtLoopBMax.Text = ""
    txtLoopBMin.Text = ""
    lblLoopBMaxUnit.Text = ""
    lblLoopBMinUnit.Text = ""

    lstLoopAFaults.Items.Clear()
    lstLoopBFaults.Items.Clear()

  End Sub

  Private Sub UpdateMinMax()
    Dim value As Single
    Dim value2 As Single

    ' Each selector's index picks the scale and unit for the stored min/max text. Bin2Int converts
    ' the text, with True as the second argument in the loop current cases, and the result is
    ' multiplied by a fixed step, so 160 × 0.0625 shows 10.000 A. An index of 0 or -1 blanks the
    ' boxes.
    Select Case cboInputSelection.SelectedIndex
      Case 1 'they are currents
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, False) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, False) * 0.0625
        txtInputMax.Text = Format(value, "0.000")
        txtInputMin.Text = Format(value2, "0.000")
        lblInputMaxUnit.Text = "A"
        lblInputMinUnit.Text = "A"
      Case 2 'they are power
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, False) * 0.03125
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, False) * 0.03125
        txtInputMax.Text = Format(value, "0.00")
        txtInputMin.Text = Format(value2, "0.00")
        lblInputMaxUnit.Text = "W"
        lblInputMinUnit.Text = "W"
      Case 3 ' they are voltges
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMax, False) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).InputMin, False) * 0.0625
        txtInputMax.Text = Format(value, "0.00")
        txtInputMin.Text = Format(value2, "0.00")
        lblInputMaxUnit.Text = "V"
        lblInputMinUnit.Text = "V"
      Case Else 'display nothing
        txtInputMax.Text = ""
        txtInputMin.Text = ""
        lblInputMaxUnit.Text = ""
        lblInputMinUnit.Text = ""
    End Select

    Select Case cboLoopASignalSelection.SelectedIndex

      Case 1 'loop A is voltage
        ' Loop A voltage uses the finer 0.00015625 step, so 6400 shows 1.000 V.
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, False) * 0.00015625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, False) * 0.00015625
        txtLoopAMax.Text = Format(value, "0.000")
        txtLoopAMin.Text = Format(value2, "0.000")
        lblLoopAMaxUnit.Text = "V"
        lblLoopAMinUnit.Text = "V"
      Case 2 ' loop A is phase current - this does not offer min and max vals
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, True) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, True) * 0.0625
        txtLoopAMax.Text = Format(value, "0.000")
        txtLoopAMin.Text = Format(value2, "0.000")
        lblLoopAMaxUnit.Text = "A"
        lblLoopAMinUnit.Text = "A"
      Case 3 ' loop A is output current
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, True) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, True) * 0.0625
        txtLoopAMax.Text = Format(value, "0.000")
        txtLoopAMin.Text = Format(value2, "0.000")
        lblLoopAMaxUnit.Text = "A"
        lblLoopAMinUnit.Text = "A"
      Case 4 'loop A is power
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMax, False) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMin, False) * 0.0625
        txtLoopAMax.Text = Format(value, "0.00")
        txtLoopAMin.Text = Format(value2, "0.00")
        lblLoopAMaxUnit.Text = "W"
        lblLoopAMinUnit.Text = "W"
      Case Else
        txtLoopAMax.Text = ""
        txtLoopAMin.Text = ""
        lblLoopAMaxUnit.Text = ""
        lblLoopAMinUnit.Text = ""
    End Select

    Select Case cboLoopBSignalSelection.SelectedIndex
      Case 1 ' Loop B is voltage
        ' Loop B voltage converts 12 characters starting at index 1, so the stored text must be at
        ' least 13 characters long. The other Loop B cases drop the first four characters, and
        ' Loop A always converts the whole text. Here 800 × 0.00125 shows 1.000 V.
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(1, 12), False) * 0.00125
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(1, 12), False) * 0.00125
        txtLoopBMax.Text = Format(value, "0.000")
        txtLoopBMin.Text = Format(value2, "0.000")
        lblLoopBMaxUnit.Text = "V"
        lblLoopBMinUnit.Text = "V"
      Case 2 ' Loop B is phase current - none these numbers do not offer min or max
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625
        txtLoopBMax.Text = Format(value, "0.000")
        txtLoopBMin.Text = Format(value2, "0.000")
        lblLoopBMaxUnit.Text = "A"
        lblLoopBMinUnit.Text = "A"
      Case 3 'Loop B is output current
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), True) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), True) * 0.0625
        txtLoopBMax.Text = Format(value, "0.000")
        txtLoopBMin.Text = Format(value2, "0.000")
        lblLoopBMaxUnit.Text = "A"
        lblLoopBMinUnit.Text = "A"
      Case 4 'Loop B is power
        value = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMax.Substring(4), False) * 0.0625
        value2 = Bin2Int(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMin.Substring(4), False) * 0.0625
        txtLoopBMax.Text = Format(value, "0.00")
        txtLoopBMin.Text = Format(value2, "0.00")
        lblLoopBMaxUnit.Text = "W"
        lblLoopBMinUnit.Text = "W"
      Case Else
        txtLoopBMax.Text = ""
        txtLoopBMin.Text = ""
        lblLoopBMaxUnit.Text = ""
        lblLoopBMinUnit.Text = ""
    End Select
  End Sub

  Private Sub UpdateFaults()
    Dim i As Integer
    Dim sval As String
    Dim SVI2_ENABLE_CFG As Integer

    ' The fault table depends on SVI2_ENABLE_CFG and on the first two characters of Int2Bin's
    ' width-16 text for LP0_SPARE_CFG5. SierraFaults1 is used only when the register is 0 and
    ' those characters are 00; every other case uses SierraFaults2.
    SVI2_ENABLE_CFG = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.SVI2_ENABLE_CFG)
    sval = Int2Bin(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_SPARE_CFG5), 16)
    sval = sval.Substring(0, 2)


    ' The list is cleared and rebuilt on each tick, so an active fault appears once rather than
    ' piling up. Each of the 96 positions whose flag is 1 adds the chosen table's text unless that
    ' entry is ?. VB's And evaluates both sides, so the flag array and both tables must cover
    ' indexes 0 to 95.
    lstLoopAFaults.Items.Clear()
    If SVI2_ENABLE_CFG = 0 And sval = "00" Then
      For i = 0 To 95
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1 And SierraFaults1(i) <> "?" Then
          lstLoopAFaults.Items.Add(SierraFaults1(i))
        End If
      Next
    Else
      For i = 0 To 95
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAFault(i) = 1 And SierraFaults2(i) <> "?" Then
          lstLoopAFaults.Items.Add(SierraFaults2(i))
        End If
      Next
    End If


    ' Loop B uses the same table choice as Loop A, which is taken from the LP0 spare register.
    lstLoopBFaults.Items.Clear()
    If SVI2_ENABLE_CFG = 0 And sval = "00" Then
      For i = 0 To 95
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1 And SierraFaults1(i) <> "?" Then
          lstLoopBFaults.Items.Add(SierraFaults1(i))
        End If
      Next
    Else
      For i = 0 To 95
        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBFault(i) = 1 And SierraFaults2(i) <> "?" Then
          lstLoopBFaults.Items.Add(SierraFaults2(i))
        End If
      Next
    End If

  End Sub

#End Region

  Private Sub btnResetInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetInput.Click
    ' The reset buttons write their register directly, without storing a value first; the input
    ' reset uses the LP3 register, while the loops use LP0 and LP1.
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP3_HILO_RD_CLR_SEND_BYTE)
  End Sub
  Private Sub btnResetLoopA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLoopA.Click
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_HILO_RD_CLR_SEND_BYTE)
  End Sub
  Private Sub btnResetLoopB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLoopB.Click
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_HILO_RD_CLR_SEND_BYTE)
  End Sub
  Private Sub btnClearFaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFaults.Click
    ' The fault lists are rebuilt from the device's fault flags on later telemetry ticks.
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.CLR_FAULTS_SEND_BYTE)
  End Sub

  ''' <summary>
  ''' SelectionChangeCommitted fires only for user selections, so the register is stored and written
  ''' at once, apart from the Write button; RefreshForm's own index changes do not write.
  ''' </summary>
  Private Sub cboInputSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInputSelection.SelectionChangeCommitted
    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LPD_HILO_MARK_SEL, cboInputSelection.SelectedIndex)
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LPD_HILO_MARK_SEL)
  End Sub
  Private Sub cboLoopASignalSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopASignalSelection.SelectionChangeCommitted
    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_HILO_MARK_SEL, cboLoopASignalSelection.SelectedIndex)
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_HILO_MARK_SEL)
    ' The phase selector is enabled by comparing the displayed item text, so renaming the Phase
    ' Current item would leave the selector disabled.
    If cboLoopASignalSelection.SelectedItem.ToString = "Phase Current" Then
      Me.cboLoopAPhaseSelection.Enabled = True
    Else
      Me.cboLoopAPhaseSelection.Enabled = False
    End If

  End Sub
  Private Sub cboLoopAPhaseSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAPhaseSelection.SelectionChangeCommitted
    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_IPH_PHASE_SEL, cboLoopAPhaseSelection.SelectedIndex)
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP0_IPH_PHASE_SEL)
  End Sub

  Private Sub cboLoopBSignalSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBSignalSelection.SelectionChangeCommitted
    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_HILO_MARK_SEL, cboLoopBSignalSelection.SelectedIndex)
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_HILO_MARK_SEL)
    ' Same text comparison as Loop A; only the Phase Current item enables Loop B's phase selector.
    If cboLoopBSignalSelection.SelectedItem.ToString = "Phase Current" Then
      Me.cboLoopBPhaseSelection.Enabled = True
    Else
      Me.cboLoopBPhaseSelection.Enabled = False
    End If
  End Sub
  Private Sub cboLoopBPhaseSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBPhaseSelection.SelectionChangeCommitted
    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_IPH_PHASE_SEL, cboLoopBPhaseSelection.SelectedIndex)
    UsbCommandModule.WriteRegister(SelectedGroupIndex, SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_IPH_PHASE_SEL)
  End Sub

  Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
    ' Opens the help entry that belongs to this window.
    Call HelpDocuments.LaunchHelpFile(SierraHelpDocumentsModule.SierraHelpDocuments.Telemetry)
  End Sub

End Class
