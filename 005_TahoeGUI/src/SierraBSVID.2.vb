' Runs the event handling for a tabbed window that shows SVID register data for two loops, A and
' B, plus product and capability fields. Load sets up the error icons, styles the grid headers,
' switches the tabs to owner drawing and lists the controls to refresh, then sets FormLoaded last.
' After that, the form is redrawn when it becomes visible, when a "SierraB" property-change notice
' arrives, or when Refresh reads the registers successfully. Write pushes values through
' UpdateRegisters and then raises that same "SierraB" notice through frmMain. A user close only
' hides the form, so the instance stays alive and can be shown again.
Option Explicit On
Imports System.Threading.Thread
Imports TahoeGUI.ModuleSierraBSVID


Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Only the "SierraB" property triggers a redraw, and that is the name btnWrite_Click
        ' raises. Notices for other property names are ignored.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' The FormLoaded check skips this refresh until Load has finished building the control
        ' dictionary, because Load sets the flag as its final step.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBSVID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' Styles only the first three grid columns, so dgvSvidAddress must have at least three.
        For cols = 0 To 2
            dgvSvidAddress.Columns(cols).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Regular)
            dgvSvidAddress.Columns(cols).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Owner drawing is required for TabControl_DrawItem to run and color these three tab
        ' strips.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        lstAlwaysUpdate = New List(Of System.Windows.Forms.Control) From {txtLoopASVIDAddress, _
                                                                picLoopADataFrameError, _
                                                                picLoopAParityError, _
                                                                picLoopAICCMaxError, _
                                                                picLoopAThermalAlert, _
                                                                picLoopAVRSettled, _
                                                                txtLoopATemperatureDEC, _
                                                                txtLoopATemperatureHEX, _
                                                                txtLoopATemperatureZoneHEX, _
                                                                txtLoopATeleActualIout, _
                                                                txtLoopATelelIout, _
                                                                txtLoopATeleActualPin, _
                                                                txtLoopATelePin, _
                                                                txtLoopASRSlowDEC, _
                                                                txtLoopAEnableToSVIDReadyDEC, _
                                                                txtLoopALoadlineSlope, _
                                                                txtLoopAI2CVID, _
                                                                txtLoopBSVIDAddress, _
                                                                picLoopBDataFrameError, _
                                                                picLoopBParityError, _
                                                                picLoopBICCMaxError, _
                                                                picLoopBThermalAlert, _
                                                                picLoopBVRSettled, _
                                                                txtLoopBTemperatureDEC, _
                                                                txtLoopBTemperatureHEX, _
                                                                txtLoopBTemperatureZoneHEX, _
                                                                txtLoopBTeleActualIout, _
                                                                txtLoopBTeleIout, _
                                                                txtLoopBTeleActualPin, _
                                                                txtLoopBTelePin, _
                                                                txtLoopBSRSlowDEC, _
                                                                txtLoopBEnableToSVIDReadyDEC, _
                                                                txtLoopBLoadlineSlope, _
                                                                txtLoopBI2CVID, _
                                                                txtMiscProductID, _
                                                                txtMiscProductRevision, _
                                                                txtCapability, _
                                                                txtMaxInputPower}

        ' The dictionary is built before the first RefreshForm, and FormLoaded is set only after
        ' the timer starts. This order keeps the visibility handler from refreshing a half-built
        ' form.
        BuildControlDictionary()
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds the composited extended window style, so the form and its child controls paint
            ' double-buffered, which reduces flicker during frequent refreshes.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Lets the close go ahead only for a Windows shutdown, an Application.Exit call or an
        ' owner form closing. Any other reason, such as the title-bar close box, is cancelled.
        If e.CloseReason <> CloseReason.WindowsShutDown _
                AndAlso e.CloseReason <> CloseReason.ApplicationExitCall _
                AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)

        ' Hide runs for every close reason, including the ones that are not cancelled.
        Me.Hide()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        UpdateRegisters()
        frmMain.NotifyPropertyChanged("SierraB")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' The loop, power-state, Psys and form refreshes run only when the register read returns
        ' 0. For any other return value, the displayed values are left as they were.
        If REadSvidRegisters() = 0 Then
            RefreshLoopA()
            RefreshloopB()
            RefreshPowerState()
            RefreshPsys()
            RefreshForm()
        End If
        ' The write-button error is cleared and its caption reset whatever the read result was.
        errWriteButton.SetError(btnWrite, "")
        btnWrite.Text = "Write to device"
    End Sub

    ' The following event activates when the tab control is initialized and paints the tabs
    ' It is for coloring the TabLabels.
    Private Sub TabControl_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbcLoopA.DrawItem, _
                                                                                                            tbcLoopB.DrawItem, _
                                                                                                            tbcTopLevel.DrawItem
        ' One handler serves all three tab controls, so the control is taken from sender rather
        ' than named.
        Dim theTabControl As TabControl = CType(sender, TabControl)
        Dim g As System.Drawing.Graphics = e.Graphics
        Dim bounds As System.Drawing.RectangleF = theTabControl.GetTabRect(e.Index)
        Dim tabFont As Font = theTabControl.Font
        Dim tabBrush As Drawing.Brush = Drawing.Brushes.Black

        ' Set the Tab text options
        If theTabControl.SelectedIndex = e.Index Then
            ' A new Font is made in both branches, so the Dispose at the end releases only this
            ' copy and never the control's own Font.
            tabFont = New Font(tabFont, FontStyle.Bold)
            tabBrush = Drawing.Brushes.Blue
        Else
            tabFont = New Font(tabFont, FontStyle.Regular)
        End If

        ' If the Error tag in a tab is > 0 set the tab text to Red
        If theTabControl.TabPages(e.Index).Tag > 0 Then tabBrush = Drawing.Brushes.Red

        ' Set the Tab text justificaiton
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Uses the centred format, so the text is centred both across and down the tab
        ' rectangle.
        g.DrawString(theTabControl.TabPages(e.Index).Text, tabFont, tabBrush, bounds, sf)
        ' Only the StringFormat and the font created here are disposed. The brushes come from the
        ' shared Brushes class and must not be disposed.
        sf.Dispose()
        tabFont.Dispose()

    End Sub

End Class
