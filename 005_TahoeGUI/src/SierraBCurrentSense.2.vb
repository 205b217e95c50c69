' Keeps a current-sense register form in step with the selected device: RefreshForm reloads it
' when the shared "SierraB" notification fires or when the loaded form becomes visible, and Write
' pushes values with UpdateRegisters before raising that notification. A self-restarting timer
' re-evaluates the state of the copy and calibrate buttons for two loops, sets the title from the
' device's I2C address, and enables or disables the whole form. Errors are read from
' ErrorProvider1 by walking tab pages and group boxes. Each page's Tag records whether it holds an
' error, and the owner-drawn tab headers paint such pages red.
Option Explicit On

Imports System.ComponentModel

Partial Public Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the "SierraB" property name triggers a reload; notifications for other names are
    ''' ignored.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' FormLoaded is set last in Load, so this refresh never runs before the control arrays and
    ''' dictionary have been built.
    ''' </summary>
    Private Sub DesignTool_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBCurrentSense_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both providers walk the same control tree, ErrorProvider1's container, giving every
        ' nested control 5 pixels of padding and a middle-right icon.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        BuildControlArray()

        ' Owner drawing hands tab header painting to TabControl_DrawItem, which colours tabs by
        ' their Tag.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed

        BuildControlDictionary()
        RefreshForm()
        ' The timer starts only after the first refresh, so its first tick sees populated
        ' controls.
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds one extended window style bit on top of whatever the base form requests.
            cp.ExStyle = (cp.ExStyle Or &H2000000)
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Only Windows shutdown, Application.Exit and owner closing may really close the form; any
        ' other reason, such as the user's close box, is cancelled.
        If (e.CloseReason <> CloseReason.WindowsShutDown) And
            (e.CloseReason <> CloseReason.ApplicationExitCall) And
            (e.CloseReason <> CloseReason.FormOwnerClosing) Then
            e.Cancel = True
        End If

        MyBase.OnFormClosing(e)
        ' Runs in every case, so a cancelled close leaves the form hidden but alive and ready to
        ' show again.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        ' Raises the "SierraB" name that listening forms use to reload after the write.
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshForm()
        ' An empty string clears the write button's error icon, and the caption is reset alongside
        ' it.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbcTopLevel.DrawItem
        Dim tabC As TabControl = CType(sender, TabControl)
        Dim g As Graphics = e.Graphics
        Dim tabFont As Font = tabC.Font
        Dim brush As SolidBrush = New SolidBrush(Color.Black)

        ' For an index past the last page nothing is drawn, and only the brush is disposed.
        If e.Index < tbcTopLevel.TabPages.Count Then
            'Displays the text for the tab
            Dim stringF As StringFormat = New StringFormat()
            Dim rectF As RectangleF = tabC.GetTabRect(e.Index)
            If tabC.SelectedIndex = e.Index Then
                ' A new font is created on every paint and disposed after drawing. The selected
                ' tab is bold blue, and the red error colour below overrides that.
                tabFont = New Font(tabFont, FontStyle.Bold)
                brush.Dispose()
                brush = New SolidBrush(Color.Blue)
            Else
                tabFont = New Font(tabFont, FontStyle.Regular)
            End If

            'Display text to show a tab has an error
            'Error is stored in tabpage's .Tag
            If tabC.TabPages(e.Index).Tag > 0 Then
                brush.Dispose()
                brush = New SolidBrush(Color.Red)
            End If

            stringF.Alignment = StringAlignment.Center
            stringF.LineAlignment = StringAlignment.Center
            g.DrawString(tabC.TabPages(e.Index).Text, tabFont, brush, rectF, stringF)
            stringF.Dispose()
            tabFont.Dispose()
        End If
        ' Sits outside the If so the brush is released on every path, including the one where the
        ' index is out of range.
        brush.Dispose()

    End Sub

    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' The timer is stopped for the whole pass and restarted at the end, so ticks never overlap
        ' and the interval counts from the end of each pass.
        tmrErrorProvider.Stop()
        Try
            SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
            SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
            ' The phase counts read here bound the validation loops, while the checkbox tests
            ' further down always look at fixed indices.
            Dim loopA_nPh_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NPH_MAX)
            Dim loopB_nPh_max As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NPH_MAX)

            ' Copy starts enabled, and each rule below can only turn it off.
            btnLoopACopyCal.Enabled = True

            Try
            ' index is 1-based while the control arrays are 0-based, hence index - 1. A phase
            ' count of zero or less skips the loop, leaving only the "none checked" rule.
            For index = 1 To loopA_nPh_max
                If chkLoopAPh(index - 1).Checked And txtLoopACalIoffset(index - 1).Text <> "" And txtLoopACalGain(index - 1).Text <> "" Then
                    ' Valid calibration ranges are offset -16 to 15.875 and gain 0 to 1.99805. An
                    ' offset of 15.9 or a gain of 2 disables Copy for the whole loop. Text that
                    ' CSng cannot parse throws, and the Catch after the loop then disables Copy
                    ' for this loop.
                    If CSng(txtLoopACalIoffset(index - 1).Text) > 15.875 Or CSng(txtLoopACalIoffset(index - 1).Text) < -16 Or
                        CSng(txtLoopACalGain(index - 1).Text) > 1.99805 Or CSng(txtLoopACalGain(index - 1).Text) < 0 Then
                        btnLoopACopyCal.Enabled = False
                        Exit For
                    End If
                End If
                ' A checked phase with a blank or "NaN" field disables Copy. For example, offset
                ' "3.5" with gain "" skips the range test above but is caught here.
                If chkLoopAPh(index - 1).Checked And
                (txtLoopACalIoffset(index - 1).Text = "" Or txtLoopACalGain(index - 1).Text = "" Or
                txtLoopACalIoffset(index - 1).Text = "NaN" Or txtLoopACalGain(index - 1).Text = "NaN") Then
                    btnLoopACopyCal.Enabled = False
                    Exit For
                End If
            Next
            Catch
                btnLoopACopyCal.Enabled = False
            End Try

            ' With all eight loop A phases unchecked, Copy stays disabled even if every field is
            ' valid.
            If (chkLoopAPh(0).Checked = False And chkLoopAPh(1).Checked = False And chkLoopAPh(2).Checked = False And
            chkLoopAPh(3).Checked = False And chkLoopAPh(4).Checked = False And chkLoopAPh(5).Checked = False And
            chkLoopAPh(6).Checked = False And chkLoopAPh(7).Checked = False) Then
                btnLoopACopyCal.Enabled = False
            End If

            ' Loop B follows the same rules as loop A, but it checks only four phases.
            btnLoopBCopyCal.Enabled = True

            Try
            For index = 1 To loopB_nPh_max
                If chkLoopBPh(index - 1).Checked And txtLoopBCalIoffset(index - 1).Text <> "" And txtLoopBCalGain(index - 1).Text <> "" Then
                    If CSng(txtLoopBCalIoffset(index - 1).Text) > 15.875 Or CSng(txtLoopBCalIoffset(index - 1).Text) < -16 Or
                        CSng(txtLoopBCalGain(index - 1).Text) > 1.99805 Or CSng(txtLoopBCalGain(index - 1).Text) < 0 Then
                        btnLoopBCopyCal.Enabled = False
                        Exit For
                    End If
                End If
                If chkLoopBPh(index - 1).Checked And
                (txtLoopBCalIoffset(index - 1).Text = "" Or txtLoopBCalGain(index - 1).Text = "" Or
                txtLoopBCalIoffset(index - 1).Text = "NaN" Or txtLoopBCalGain(index - 1).Text = "NaN") Then
                    btnLoopBCopyCal.Enabled = False
                    Exit For
                End If
            Next
            Catch
                btnLoopBCopyCal.Enabled = False
            End Try

            If (chkLoopBPh(0).Checked = False And chkLoopBPh(1).Checked = False And chkLoopBPh(2).Checked = False And
            chkLoopBPh(3).Checked = False) Then
                btnLoopBCopyCal.Enabled = False
            End If

            ' Calibrate needs just one checked phase; the contents of the text fields do not
            ' affect it.
            If chkLoopAPh(0).Checked Or chkLoopAPh(1).Checked Or chkLoopAPh(2).Checked Or
                chkLoopAPh(3).Checked Or chkLoopAPh(4).Checked Or chkLoopAPh(5).Checked Or
                chkLoopAPh(6).Checked Or chkLoopAPh(7).Checked Then
                btnLoopACalibrate.Enabled = True
            Else
                btnLoopACalibrate.Enabled = False
            End If

            If chkLoopBPh(0).Checked Or chkLoopBPh(1).Checked Or chkLoopBPh(2).Checked Or
                chkLoopBPh(3).Checked Then
                btnLoopBCalibrate.Enabled = True
            Else
                btnLoopBCalibrate.Enabled = False
            End If
        Catch ex As Exception

        End Try

        ' The title changes only when a device is selected. In 8-bit mode the address is doubled,
        ' so 0x20 shows as "0x40", and PadLeft turns a single digit such as "5" into "05".
        If SelectedDeviceIndex <> -1 Then
            If Use8BitAddress Then
                Me.Text = "Current Sense - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                Me.Text = "Current Sense - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If

        End If


        CheckWarnings()

        ' The cases are checked in priority order: no device, then form errors, then lost
        ' communication, then normal. Only top-level controls are toggled, and their children
        ' follow the parent's Enabled state.
        If SelectedDeviceIndex = -1 Then
            For Each item As Control In Me.Controls
                item.Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        ElseIf CheckErrors() Then
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
            btnRefresh.Enabled = True
            SetWarning(btnRefresh, Nothing)
        ElseIf OnLineMode And Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0 Then
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            btnWrite.Enabled = False
            SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            btnRefresh.Enabled = False
            SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
        Else
            For Each item As Control In Me.Controls
                item.Enabled = True
            Next
            SetWarning(btnWrite, Nothing)
            SetWarning(btnRefresh, Nothing)
        End If

        ' Forces the owner-drawn headers to repaint with the Tags just computed.
        tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    ''' <summary>
    ''' Returns True if any control on any page carries an error string. A page's Tag, once set to
    ''' 1, stays 1 even though tabError is reset after each control.
    ''' </summary>
    Private Function CheckErrors() As Boolean
        Dim tabError As Boolean = False
        Dim formError As Boolean = False
        For Each page As TabPage In tbcTopLevel.TabPages
            page.Tag = 0 'initialize tab to have no error, tabs store their error in the .Tag
            For Each item As Control In page.Controls
                CheckErrors(item, formError, tabError)

                If tabError Then page.Tag = 1

                tabError = False
            Next
        Next
        Return formError
    End Function

    ''' <summary>
    ''' Types are matched exactly, so only TabControl and GroupBox are searched; subclasses and
    ''' other containers are checked as single controls and their children are not visited. Nested
    ''' tab pages get their own Tag, and any error inside them also flags the enclosing tab.
    ''' </summary>
    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim itemType As Type
        itemType = controlItem.GetType
        If (itemType Is GetType(TabControl)) Then
            Dim tbc As TabControl = CType(controlItem, TabControl)
            For Each page As TabPage In tbc.TabPages
                Dim subTabError As Boolean = False
                page.Tag = 0
                For Each item As Control In page.Controls
                    CheckErrors(item, formError, subTabError)
                Next

                If subTabError Then
                    page.Tag = 1
                    tabError = True
                End If
            Next
        ElseIf (itemType Is GetType(GroupBox)) Then
            Dim GB As GroupBox = CType(controlItem, GroupBox)
            For Each subControlItem As Control In GB.Controls
                CheckErrors(subControlItem, formError, tabError)
            Next subControlItem
        Else
            ' A control with no error gives an empty string, so only non-empty text counts.
            Dim errorString As String = ErrorProvider1.GetError(controlItem)
            If errorString.Length > 0 Then
                tabError = True
                formError = True
            End If
        End If
    End Sub

    Private Sub CheckWarnings()

    End Sub


    Private Sub setErrorIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)

    End Sub

    ''' <summary>
    ''' Recurses into every child, so controls at any depth get the same padding and alignment.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each c As Control In controls
            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
    End Sub
    'Helper function to create list of all errors. Works with nested controls.
    Private Shared Sub ErrorProviderErrorsList(ByVal provider As ErrorProvider, ByVal controls As Control.ControlCollection, ByVal errors As List(Of String))
        ' Errors are appended depth-first, each parent before its children, into the list the
        ' caller supplies.
        Dim ErrorText As String
        For Each control As Control In controls
            ErrorText = provider.GetError(control)

            If ErrorText.Length > 0 Then errors.Add(ErrorText)

            ErrorProviderErrorsList(provider, control.Controls, errors)
        Next
    End Sub
    Private Function GetError(ByVal sender As Object) As String
        Return ErrorProvider1.GetError(CType(sender, Control))
    End Function
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub
    Private Sub SetWarning(ByVal sender As Object, ByVal warningString As String)
        ' Warnings use a second ErrorProvider so they stay apart from errors and are not counted
        ' by CheckErrors; passing Nothing clears the icon.
        WarningProvider.SetError(CType(sender, Control), warningString)
    End Sub
End Class
