' A partial form that keeps its controls' enabled state and error and warning icons in step with
' the device selected in the main window. A timer tick copies the selected group and device
' indexes from GlobalVariables and retitles the form with that device's I2C address. It then walks
' every tab, group box and panel through CheckErrors to learn whether any enabled control carries
' an ErrorProvider1 message. That result, the selection and the board's link state decide whether
' Write and Refresh are enabled and what warning each shows. The Loop A and Loop B write-function
' check boxes enable or disable their own control sets and record the choice in two flags.
Option Strict On
Option Explicit On

Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

    'Global Variables For Parts
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Bound to MainModule.frmMain with WithEvents so this form can handle that form's events.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    ''' <summary>
    ''' Refreshed from GlobalVariables on every tick; -1 means no device is selected.
    ''' </summary>
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' Set only by the Loop A and Loop B emulation-state handlers below.
    ''' </summary>
    Private bIsLoopAWriteFuncEnabledInSVIDEmulator As Boolean = False
    Private bIsLoopBWriteFuncEnabledInSVIDEmulator As Boolean = False
#End Region

#Region "Checks Warnings"
    Private Sub tmrErrorProvider_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrErrorProvider.Tick

        ' Stopped so no tick can fire while this pass runs; it restarts at the end, so an
        ' exception thrown in between leaves the timer stopped.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress = True Then
                ' The 8-bit form is the 7-bit address doubled, e.g. 0x28 * 2 gives the title
                ' "Intel SVID - 0x50"; PadLeft keeps two digits, so 0x05 shows as "05".
                Me.Text = "Intel SVID - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Intel SVID - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
        End If

        ' Every top-level control is disabled, the buttons included, and both buttons get the same
        ' warning.
        If SelectedDeviceIndex = -1 Then ' Back to default state of SVID Emulation (Disabled)
            For Each ctlItem As Control In Me.Controls
                ctlItem.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each ctlItem As Control In Me.Controls
                ctlItem.Enabled = True
            Next
            ' Everything is enabled first and then Write alone is turned off, so Refresh stays
            ' usable to reload values.
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf GlobalVariables.OnLineMode And (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
            For Each ctlItem As Control In Me.Controls
                ctlItem.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each ctlItem As Control In Me.Controls
                ctlItem.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' set the color and tag property of the tab page based on the presence of errors on it's controls 
        ' (so that we can easily find the tab with an error on it)
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()

    End Sub

    ''' <summary>
    ''' Resets each top-level tab's Tag to 0 and sets it to 1 when any control beneath it has an
    ''' error; returns True if an error exists anywhere.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tb As TabPage
        Dim foundError As Boolean = False
        Dim tabHasError As Boolean = False

        For Each tb In Me.tbcTopLevel.TabPages
            tb.Tag = 0
            For Each ctlItem In tb.Controls
                CheckErrors(CType(ctlItem, Control), foundError, tabHasError)
                If tabHasError = True Then
                    tb.Tag = 1
                End If
                ' Reset per control so each check starts clean, while a Tag already set to 1 stays
                ' set for the rest of the page.
                tabHasError = False
            Next
        Next
        Return foundError
    End Function

    ''' <summary>
    ''' Recurses through exact TabControl, GroupBox and Panel types; a control of any other type,
    ''' including one derived from these, is checked as a leaf. Nested tab pages get their own Tag,
    ''' and an error in any of them also marks the enclosing tab.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType
        If controlType Is GetType(TabControl) Then
            Dim tc As TabControl = CType(controlItem, TabControl)
            Dim hasTabError As Boolean
            For Each tb As TabPage In tc.TabPages
                hasTabError = False
                tb.Tag = 0
                For Each ctlItem As Control In tb.Controls
                    CheckErrors(ctlItem, formError, hasTabError)
                Next
                If hasTabError = True Then
                    tb.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            Dim gb As GroupBox = CType(controlItem, GroupBox)
            For Each ctlItem As Control In gb.Controls
                CheckErrors(ctlItem, formError, tabError)
            Next
        ElseIf controlType Is GetType(Panel) Then
            Dim pn As Panel = CType(controlItem, Panel)
            For Each ctlItem As Control In pn.Controls
                CheckErrors(ctlItem, formError, tabError)
            Next
        ElseIf controlType Is GetType(ComboBox) Then
            ' A disabled combo box has its error and warning cleared before the check, so it never
            ' counts as an error.
            Dim myError As String = ""
            myError = ErrorProvider1.GetError(controlItem)
            If (Not controlItem.Enabled) Then
                SetError(controlItem, "")
                SetWarning(controlItem, "")
                myError = ErrorProvider1.GetError(controlItem)
            End If
            If myError.Length > 0 Then
                tabError = True
                formError = True
                Exit Sub
            End If
        Else
            Dim myError As String = ""
            myError = ErrorProvider1.GetError(controlItem)
            If (Not controlItem.Enabled) Then
                SetError(controlItem, "")
                SetWarning(controlItem, "")
                myError = ErrorProvider1.GetError(controlItem)
            End If
            If myError.Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

#End Region

#Region "I2C Register Editor Functionality"

    Private Sub LoopACheckSVIDEmulationState()
        ' Loop A's set also holds pnlLoopAEmulatorHC, which Loop B's set has no counterpart for.
        CheckLoopASVIDEmulationState(chkLoopAI2CEnabledWriteFunction,
                                   New List(Of Control) From {
                                                              pnlLoopATest,
                                                              cboLoopAI2CSRSlow,
                                                              cboLoopAI2CVoutMax,
                                                              cboLoopAI2CPowerState,
                                                              nudLoopAI2CVIDOffset,
                                                              nudLoopAI2CPinAlert,
                                                              cboLoopAI2CMultiVRConfigBit0,
                                                              cboLoopAI2CMultiVRConfigBit1,
                                                              pnlLoopAEmulatorHC
                                                              }
                                   )
    End Sub

    Private Sub LoopBCheckSVIDEmulationState()
        CheckLoopBSVIDEmulationState(chkLoopBI2CEnabledWriteFunction,
                                   New List(Of Control) From {
                                                              pnlLoopBTest,
                                                              cboLoopBI2CSRSlow,
                                                              cboLoopBI2CVoutMax,
                                                              cboLoopBI2CPowerState,
                                                              nudLoopBI2CVIDOffset,
                                                              nudLoopBPinAlert,
                                                              cboLoopBI2CMultiVRConfigBit0,
                                                              cboLoopBI2CMultiVRConfigBit1
                                                             }
                                   )
    End Sub

    ''' <summary>
    ''' When checked, each control is enabled and passed to RefreshForm; when unchecked, each is
    ''' disabled and its error cleared. Warnings are left for CheckErrors to clear on the next tick.
    ''' </summary>
    Private Sub CheckLoopASVIDEmulationState(ByRef sender As CheckBox, lstControls As List(Of Control))

        If sender.Checked Then
            bIsLoopAWriteFuncEnabledInSVIDEmulator = True
            For Each ctlItem As Control In lstControls
                ctlItem.Enabled = True
                RefreshForm(ctlItem)
            Next
        Else
            bIsLoopAWriteFuncEnabledInSVIDEmulator = False

            For Each ctlItem As Control In lstControls
                ctlItem.Enabled = False
            Next

            For Each ctlItem As Control In lstControls
                SetError(ctlItem, "")
            Next

        End If
    End Sub

    ''' <summary>
    ''' Same behaviour as the Loop A handler, but it updates the Loop B flag.
    ''' </summary>
    Private Sub CheckLoopBSVIDEmulationState(ByRef sender As CheckBox, lstControls As List(Of Control))

        If sender.Checked Then
            bIsLoopBWriteFuncEnabledInSVIDEmulator = True
            For Each ctlItem As Control In lstControls
                ctlItem.Enabled = True
                RefreshForm(ctlItem)
            Next
        Else
            bIsLoopBWriteFuncEnabledInSVIDEmulator = False

            For Each ctlItem As Control In lstControls
                ctlItem.Enabled = False
            Next

            For Each ctlItem As Control In lstControls
                SetError(ctlItem, "")
            Next
        End If
    End Sub

#End Region

#Region "Tooltips"

    ''' <summary>
    ''' Recursive, so every descendant control, not just the top level, gets 5 pixels of padding and
    ''' a middle-right icon.
    ''' </summary>
    Private Sub setIconPadding(ByVal Provider As System.Windows.Forms.ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection)
        For Each ctlItem As Control In controls
            Provider.SetIconPadding(ctlItem, 5)
            Provider.SetIconAlignment(ctlItem, ErrorIconAlignment.MiddleRight)
            Me.setIconPadding(Provider, ctlItem.Controls)
        Next
    End Sub

    ''' <summary>
    ''' With clearChildren True, it clears the control and then every descendant depth-first.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional ByVal clearChildren As Boolean = False)
        SetError(targetControl, "")
        SetWarning(targetControl, "")
        ' Runs once per control visited, letting pending window messages, timer ticks included, be
        ' processed mid-walk.
        Application.DoEvents()
        If clearChildren = True Then
            If targetControl.HasChildren Then
                For Each ctlItem As Control In targetControl.Controls
                    ClearMessages(ctlItem, clearChildren)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Depth-first, so a parent's message is appended before those of its children; empty messages
    ''' are skipped.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As System.Windows.Forms.Control.ControlCollection, errors As List(Of String))
        For Each ctlItem As Control In controls
            Dim myError As String = provider.GetError(ctlItem)
            If myError.Length > 0 Then
                errors.Add(myError)
            End If
            ErrorProviderErrorsList(provider, ctlItem.Controls, errors)
        Next
    End Sub

    ''' <summary>
    ''' A sender that cannot be cast to Control throws, and the exception is turned into an empty
    ''' message.
    ''' </summary>
    Private Function GetError(ByVal sender As Object) As String
        Dim msg As String
        Try
            msg = ErrorProvider1.GetError(CType(sender, Control))
        Catch ex As Exception
            msg = ""
        End Try
        Return msg
    End Function

    ''' <summary>
    ''' A Nothing sender is ignored; passing an empty string removes the error icon.
    ''' </summary>
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        If (sender IsNot Nothing) Then
            ErrorProvider1.SetError(CType(sender, Control), errorString)
        End If
    End Sub

    ''' <summary>
    ''' Warnings go to WarningProvider, which is kept apart from ErrorProvider1 so CheckErrors does
    ''' not count them as errors.
    ''' </summary>
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        If (sender IsNot Nothing) Then
            WarningProvider.SetError(CType(sender, Control), warningString)
        End If
    End Sub

#End Region

#Region "Checks Page Warnings"
    ''' <summary>
    ''' LoopNumber picks the starting top-level tab; it defaults to 0.
    ''' </summary>
    Public Sub New(Optional LoopNumber As Integer = 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetTopLevelTab(LoopNumber)
    End Sub

    Sub SetTopLevelTab(ByVal LoopNumber As Integer)
        ' A value outside the tab range makes TabControl throw ArgumentOutOfRangeException.
        tbcTopLevel.SelectedIndex = LoopNumber
        If LoopNumber = 0 Then
            ' For loop 0 or 1 the second inner tab of that loop is also selected; any other number
            ' changes only the top-level tab.
            tbcLoopA.SelectedIndex = 1
        ElseIf LoopNumber = 1 Then
            tbcLoopB.SelectedIndex = 1
        End If
    End Sub

#End Region

End Class
