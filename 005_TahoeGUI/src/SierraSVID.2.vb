Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.Classes.Motherboard

Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form

#Region "Event Handlers"

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' MainForm raises PropertyChanged for other properties too. Only the "Sierra" name
        ' refreshes this form, so the string must match what MainForm raises.
        If e.PropertyName = "Sierra" Then
            RefreshForm()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' VisibleChanged fires on hide as well as show. Only becoming visible triggers a refresh.
    ''' </summary>
    Private Sub SierraOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' FormLoaded is set only at the end of Load, so a visibility change before that point
        ' skips the refresh. Load performs the first refresh itself once its lists exist.
        If Me.Visible And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    ''' <summary>
    ''' Load order matters: lstAlwaysUpdate and the control dictionaries are built before the first
    ''' RefreshForm call, and FormLoaded is set last so the VisibleChanged handler cannot refresh
    ''' against a half-initialised form.
    ''' </summary>
    Private Sub SierraSVID_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Setting Extra information in forms that's easier done by code

        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        ' The warning icons get the same padding, applied to the same control set as
        ' ErrorProvider1.
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)

        'Set errorproviders for error provider button (Write Data Frame)
        errWriteButton.SetIconPadding(btnWrite, 5)

        'Aligning Headers to center
        For i = 0 To 2
            ' This assumes the grid has at least three columns. With fewer columns, indexing the
            ' missing one throws.
            dgvSvidAddress.Columns(i).HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Regular)
            dgvSvidAddress.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        'All tab controls will have their DrawMode set to OwnerDrawFixed so that we can color the backcolor of them
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        'This variable will contain all controls who's text should always be refreshed, even though they might not be visible -
        'if they aren't they won't be refreshed in refreshform() if theyr'e invisible, thus requiring them to be added to this list
        lstAlwaysUpdate = New List(Of Control) From {txtLoopASVIDAddress, _
                                                     picLoopADataFrameError, picLoopAParityError, picLoopAICCMaxError, picLoopAThermalAlert, picLoopAVRSettled, _
                                                     txtLoopATemperatureDEC, txtLoopATemperatureHEX, txtLoopATemperatureZoneHEX, txtLoopATeleActualIout, txtLoopATelelIout, _
                                                     txtLoopATeleActualPin, txtLoopATelePin, txtLoopASRSlowDEC, txtLoopAEnableToSVIDReadyDEC, txtLoopALoadlineSlope, _
                                                     txtLoopAI2CVID, _
                                                     txtLoopBSVIDAddress, _
                                                     picLoopBDataFrameError, picLoopBParityError, picLoopBICCMaxError, picLoopBThermalAlert, picLoopBVRSettled, _
                                                     txtLoopBTemperatureDEC, txtLoopBTemperatureHEX, txtLoopBTemperatureZoneHEX, txtLoopBTeleActualIout, txtLoopBTeleIout, _
                                                     txtLoopBTeleActualPin, txtLoopBTelePin, txtLoopBSRSlowDEC, txtLoopBEnableToSVIDReadyDEC, txtLoopBLoadlineSlope, _
                                                     txtLoopBI2CVID, _
                                                     txtMiscProductID, txtMiscProductRevision, txtMiscCapability, txtMaxInputPower}

        'Building control dictionaries first time it needs it
        BuildControlDictionary()

        'Refreshes Form
        RefreshForm()

        'Starts the timer, so that error display symbol colors will pulsate
        tmrErrorProvider.Start()

        'Tagging form as loaded
        FormLoaded = True
    End Sub

    'Paints the form and all its child controls composited (WS_EX_COMPOSITED)
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Starting from MyBase.CreateParams keeps the standard form styles and only adds the
            ' composited flag.
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORing keeps the extended styles the base class already set. A plain assignment would
            ' drop them.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

End Class
