' Runs a settings window for one device's SVID registers, laid out as a top-level tab control with
' nested loop tab controls, which hides instead of closing so the same instance is shown again.
' Load sets icon placement, owner-drawn tabs and the always-update control list, then refreshes
' and starts a polling timer. Each tick reads the selected device and group from GlobalVariables,
' retitles the window, stores 0 or 1 in each TabPage.Tag to mark error-bearing tabs, and enables
' or warns on the Write and Refresh buttons; tab headers read those tags when drawn. Writing
' notifies the main form with the name "Sequoia", and the form refreshes whenever the main form
' raises PropertyChanged with that name or the window is shown again.
Imports System.ComponentModel
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.Collections.ObjectModel

Partial Public Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Stays False until Load has built the control list and dictionary, so the VisibleChanged
    ''' handler cannot refresh the form before they exist.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Other property names raised by the main form are ignored; only "Sequoia" triggers a refresh
    ''' of this window.
    ''' </summary>
    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If (e.PropertyName = "Sequoia") Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Because closing only hides the form, this handler is how a re-shown window picks up register
    ''' values changed while it was hidden.
    ''' </summary>
    Private Sub SequoiaOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (Me.Visible) And (FormLoaded = True) Then
            RefreshForm()
        End If
    End Sub

    Private Sub SequoiaSVID_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both providers are given padding and right-middle alignment for every nested control
        ' under ErrorProvider1's container, so error and warning icons sit at the same place.
        setIconPadding(ErrorProvider1, Me.ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, Me.ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Assumes the grid has at least three columns; indexes 0 to 2 get a small centred Arial
        ' header.
        For x As Int32 = 0 To 2
            Me.dgvSvidAddress.Columns(x).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Regular)
            Me.dgvSvidAddress.Columns(x).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Owner-draw mode is what makes the three tab controls raise DrawItem, so
        ' TabControl_DrawItem can colour headers by their Tag.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        lstAlwaysUpdate = New List(Of Control) From {txtLoopASVIDAddress,
                                                     picLoopADataFrameError,
                                                     picLoopAParityError,
                                                     picLoopAICCMaxError,
                                                     picLoopAThermalAlert,
                                                     picLoopAVRSettled,
                                                     txtLoopATemperatureDEC,
                                                     txtLoopATemperatureHEX,
                                                     txtLoopATemperatureZoneHEX,
                                                     txtLoopATeleActualIout,
                                                     txtLoopATelelIout,
                                                     txtLoopATeleActualPin,
                                                     txtLoopATelePin,
                                                     txtLoopASRSlowDEC,
                                                     txtLoopAEnableToSVIDReadyDEC,
                                                     txtLoopALoadlineSlope,
                                                     txtLoopAI2CVID,
                                                     txtLoopBSVIDAddress,
                                                     picLoopBDataFrameError,
                                                     picLoopBParityError,
                                                     picLoopBICCMaxError,
                                                     picLoopBThermalAlert,
                                                     picLoopBVRSettled,
                                                     txtLoopBTemperatureDEC,
                                                     txtLoopBTemperatureHEX,
                                                     txtLoopBTemperatureZoneHEX,
                                                     txtLoopBTeleActualIout,
                                                     txtLoopBTeleIout,
                                                     txtLoopBTeleActualPin,
                                                     txtLoopBTelePin,
                                                     txtLoopBSRSlowDEC,
                                                     txtLoopBEnableToSVIDReadyDEC,
                                                     txtLoopBLoadlineSlope,
                                                     txtLoopBI2CVID,
                                                     txtMiscProductID,
                                                     txtMiscProductRevision,
                                                     txtCapability,
                                                     txtMaxInputPower}

        ' The dictionary is built before the first RefreshForm call, and the timer starts only
        ' after both are done.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim in_cp As CreateParams = MyBase.CreateParams
            ' ORs one extra extended-style bit into the base parameters, keeping every style bit
            ' the base class already set; it takes effect when the window handle is created.
            in_cp.ExStyle = in_cp.ExStyle Or &H2000000
            Return in_cp
        End Get
    End Property

    ''' <summary>
    ''' A user close or any reason other than shutdown, exit call or owner closing is cancelled, and
    ''' the form is hidden in every case, so the instance and its state survive for the next show.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' Change Cancel to true except when closing due to Windows shut-down etc.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then e.Cancel = True
        MyBase.OnFormClosing(e)
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click

        ' Registers are updated first so the main form, once notified, sees the new values.
        UpdateRegisters()

        ' "Sequoia" is the same name RegisterUpdate_Event filters on, so this can come back as a
        ' refresh of this window.
        frmMain.NotifyPropertyChanged("Sequoia")
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Dim errCode As Int32

        ' A nonzero code skips all the refresh calls, leaving the displayed values as they were.
        errCode = REadSvidRegisters()
        If errCode = 0 Then
            RefreshLoopA()
            RefreshloopB()
            RefreshPowerState()
            RefreshPsys()
            RefreshForm()
        End If


        ' Runs whether or not the read succeeded, clearing any write-button error and restoring
        ' its caption.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    Private Sub TabControl_DrawItem(sender As Object, _
       e As System.Windows.Forms.DrawItemEventArgs) _
       Handles tbcLoopB.DrawItem, tbcLoopA.DrawItem, tbcTopLevel.DrawItem

        'Purpose of this bit of code is to make the 'loopbacks' denoted by changes test 
        'to red text in the tab headers.  A loopback is a tab that has an error (cross on icon)
        'but also has a tab page below it that has an error

        'TABCONTROL DOESNT DO ASYNC EVENTS PROPERLY TO NOTIFY OF TAB PAGE CHANGES ADD TAG TO TAB PAGE
        'In the top-level tab control, set the 'Tag' equal to number of loop a or loop 1, so that when the tab page is drawn, it knows the highest level error of sub-items. (change the tag of parts page to the number of errors)
        'if the tabpage being updated is >=1, that means there is a child error, so make the tag's color red, etc.
        '       blue for selected, red for children error, black for none

        Dim theTabControl As TabControl = sender

        'Get the item from the collection.
        Dim gctx As Graphics = e.Graphics

        ' Create a new Font object. Its style
        ' depends on whether or not this tab is selected.
        Dim tabFont As Font = theTabControl.Font
        ' Black is the default for an unselected tab with no child error.
        Dim myBrush As Brush = Brushes.Black

        Dim tabRectangle As Rectangle = theTabControl.GetTabRect(e.Index)

        ' The selected tab becomes bold blue; the red check below runs afterwards, so a selected
        ' tab with a child error is drawn red.
        If (theTabControl.SelectedIndex = e.Index) Then
            tabFont = New Font(tabFont, FontStyle.Bold)
            myBrush = Brushes.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' Draw the text in the tab control rectangle 
        ' with the new font and color.
        If (theTabControl.TabPages(e.Index).Tag > 0) Then
            ' Tag is set to 1 by CheckErrors when a control somewhere on that page carries an
            ' ErrorProvider1 error.
            myBrush = Brushes.Red
        End If

        ' Create a new StringFormat object, using 
        ' the existing StringFormat object as a model.
        Dim sfTabText As New StringFormat()

        ' Center the text vertically and horizontally.
        sfTabText.Alignment = StringAlignment.Center
        sfTabText.LineAlignment = StringAlignment.Center

        gctx.DrawString(theTabControl.TabPages(e.Index).Text, _
            tabFont, myBrush, tabRectangle, sfTabText)
        ' Both the StringFormat and the bold or regular Font are created on every draw, so both
        ' are disposed here; the tab control's own Font is never replaced.
        sfTabText.Dispose()
        tabFont.Dispose()
    End Sub

    ''' <summary>
    ''' Copies of the global selection, refreshed at each timer tick.
    ''' </summary>
    Private SelectedDeviceIndex As Int32 = 0
    Private SelectedGroupIndex As Int32 = 0
    Private Sub tmrErrorProvider_Tick(sender As Object, e As EventArgs) Handles tmrErrorProvider.Tick
        ' Stopping first keeps a slow tick from overlapping the next; the timer restarts at the
        ' end of the handler.
        tmrErrorProvider.Stop()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If SelectedDeviceIndex <> -1 Then
            If GlobalVariables.Use8BitAddress Then
                ' With 8-bit addressing the stored address is doubled before display, e.g. 0x2C
                ' shows as "0x58"; PadLeft keeps two digits, so address 5 shows "0x05" in 7-bit
                ' mode.
                Me.Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
        End If

        ' With no device selected every top-level control is disabled and tab Tags are not
        ' recomputed on this tick.
        If SelectedDeviceIndex = -1 Then
            For Each Item In Me.Controls
                CType(Item, Control).Enabled = False
            Next
            SetWarning(btnWrite, "Select a valid device in the Main Window.")
            SetWarning(btnRefresh, "Select a valid device in the Main Window.")
        Else
            ' Validation errors are checked before the connection state, so the error warning is
            ' the one shown when both apply; Refresh stays usable so values can be re-read.
            If CheckErrors() Then
                For Each Item In Me.Controls
                    CType(Item, Control).Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "An error exists in this window. Please double-check the items marked with a red X.")
                btnRefresh.Enabled = True
                SetWarning(btnRefresh, Nothing)
            ElseIf (OnLineMode = True) And (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cOK = 0) Then
                For Each Item In Me.Controls
                    CType(Item, Control).Enabled = True
                Next
                btnWrite.Enabled = False
                SetWarning(btnWrite, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
                btnRefresh.Enabled = False
                SetWarning(btnRefresh, "Communication to the board has been lost. Please enter Offline Mode or reconnect the board.")
            Else
                For Each Item In Me.Controls
                    CType(Item, Control).Enabled = True
                Next
                SetWarning(btnWrite, Nothing)
                SetWarning(btnRefresh, Nothing)
            End If
        End If

        ' Forces the tab headers to redraw with the Tags just set by CheckErrors.
        Me.tbcTopLevel.Refresh()
        tmrErrorProvider.Start()
    End Sub

    Private Function CheckErrors() As Boolean
        Dim tp As TabPage
        Dim TopLevelError As Boolean = False
        Dim TabError As Boolean = False

        ' Each top-level page starts at Tag 0 and becomes 1 once any child reports an error;
        ' TabError is reset per child while TopLevelError accumulates across all pages.
        For Each tp In Me.tbcTopLevel.TabPages
            tp.Tag = 0
            For Each child In tp.Controls
                Dim tChild As Control
                tChild = child
                CheckErrors(tChild, TopLevelError, TabError)
                child = tChild
                ' Once set to 1 the Tag stays 1 for the rest of that page's children, since
                ' nothing sets it back to 0 inside the loop.
                If TabError Then tp.Tag = 1
                TabError = False
            Next
        Next
        CheckErrors = TopLevelError
    End Function

    Private Sub CheckErrors(ByRef controlItem As Control, ByRef formError As Boolean, ByRef tabError As Boolean)
        Dim controlType As Type = controlItem.GetType

        ' Exact type comparison means only plain TabControl and GroupBox are descended into; any
        ' other container, including subclasses, is checked as a single control.
        If controlType = GetType(TabControl) Then
            With CType(controlItem, TabControl)
                For Each tp As TabPage In .TabPages
                    Dim hasTabError As Boolean = False
                    tp.Tag = 0
                    For Each subcontrol As Control In tp.Controls
                        CheckErrors(subcontrol, formError, hasTabError)
                    Next
                    ' A nested page with an error marks both its own Tag and the caller's
                    ' tabError, so the parent tab header also turns red.
                    If hasTabError Then
                        tp.Tag = 1
                        tabError = True
                    End If
                Next
            End With
        ElseIf controlType = GetType(GroupBox) Then
            ' Group boxes add no Tag of their own and pass the caller's flags straight through to
            ' their children.
            With CType(controlItem, GroupBox)
                For Each subcontrol As Control In .Controls
                    CheckErrors(subcontrol, formError, tabError)
                Next
            End With
        Else
            'TextBoxes, Labels, etc., no Errors != 0
            If ErrorProvider1.GetError(controlItem).Length > 0 Then
                ' Only ErrorProvider1 text counts; warnings set through WarningProvider never mark
                ' a tab or block Write.
                tabError = True
                formError = True
            End If
        End If
    End Sub
#Region "Error Providers"
    ''' <summary>
    ''' Recurses through every descendant, so controls inside tab pages and group boxes get the same
    ''' padding and alignment.
    ''' </summary>
    Private Sub setIconPadding(Provider As ErrorProvider, controls As Control.ControlCollection)
        For Each c As Control In controls
            Provider.SetIconPadding(c, 5)
            Provider.SetIconAlignment(c, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, c.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Clears both the error and the warning on the control, then its whole subtree when
    ''' clearChildren is True.
    ''' </summary>
    Private Sub ClearMessages(ByRef targetControl As Control, Optional clearChildren As Boolean = False)
        Me.SetError(targetControl, "")
        Me.SetWarning(targetControl, "")
        ' Lets pending messages be processed after each control is cleared, so icons disappear
        ' while a large subtree is still being walked.
        Application.DoEvents()
        If clearChildren Then
            If targetControl.HasChildren Then
                For Each ctrl As Control In targetControl.Controls
                    ClearMessages(ctrl, clearChildren)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks depth-first, adding each non-empty error after its parent's, so the list follows
    ''' control nesting order.
    ''' </summary>
    Private Shared Sub ErrorProviderErrorsList(provider As ErrorProvider, controls As Control.ControlCollection, errors As List(Of String))
        For Each c As Control In controls
            Dim error_string As String = provider.GetError(c)
            If error_string.Length > 0 Then
                errors.Add(error_string)
            End If

            ErrorProviderErrorsList(provider, c.Controls, errors)
        Next
    End Sub
    Private Function GetError(sender As Object) As String
        Return Me.ErrorProvider1.GetError(sender)
    End Function
    Private Sub SetError(sender As Object, errorString As String)
        ' A Nothing target is ignored rather than passed on to the provider.
        If sender IsNot Nothing Then
            Me.ErrorProvider1.SetError(sender, errorString)
        End If
    End Sub

    Private Sub SetWarning(sender As Object, warningString As String)
        If sender IsNot Nothing Then
            Me.WarningProvider.SetError(sender, warningString)
        End If
    End Sub


#End Region 'Error Providers
    ''' <summary>
    ''' Initialised from frmMain so this form receives that instance's PropertyChanged events
    ''' through RegisterUpdate_Event.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Public Sub New(Optional ByVal LoopNumber As Int32 = 0)

        ' This call is required by the designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it sets SelectedIndex on the designer-created tab
        ' controls.
        SetTopLevelTab(LoopNumber)
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub SetTopLevelTab(ByVal LoopNumber As Int32)
        tbcTopLevel.SelectedIndex = LoopNumber
        ' Loop 0 or 1 also opens the second page of the matching loop tab control; any other value
        ' changes only the top-level selection.
        If LoopNumber = 0 Then
            tbcLoopA.SelectedIndex = 1
        ElseIf LoopNumber = 1 Then
            tbcLoopB.SelectedIndex = 1
        End If

    End Sub
End Class
