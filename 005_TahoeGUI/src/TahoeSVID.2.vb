' Keeps the Tahoe SVID form in step with the shared register data. It redraws itself when a
' "Tahoe" property-change notice arrives, and again each time it becomes visible after loading has
' finished. Loading styles the grid headers and tabs, then gathers the controls that are always
' updated. It builds the control dictionary and runs a first refresh before starting the
' error-provider timer. FormLoaded is set only at the end of loading, so the visibility handler
' cannot refresh a half-initialised form.
Imports PowerClient.PMBusGlobal
Imports PowerClient.XDP_SQL
Imports PowerClient.XDP_TahoeSQL
Imports PowerClient.PMBusTahoe
Imports PowerClient.LogSQL
Imports PowerClient.TahoeOnOffSettingsSQL
Imports PowerClient.TahoeSVIDSQL


Partial Public Class TahoeSVID
    Inherits System.Windows.Forms.Form

#Region "Register Update Handler"

    ''' <summary>
    ''' Events arrive from the running main window (frmMain), so this form follows its updates.
    ''' </summary>
    Private Sub RegisterUpdate_Event(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged

        ' Only the "Tahoe" property name triggers a refresh, and the match is case-sensitive, so
        ' notices for any other property are ignored.
        If e.PropertyName = "Tahoe" Then

            'Call the code that needs to run when data gets updated.
            RefreshForm()

        End If

    End Sub

    ''' <summary>
    ''' VisibleChanged fires on both show and hide, so the Visible test limits refreshing to
    ''' showing.
    ''' </summary>
    Private Sub TahoeOnOffSettings_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Pickup parent form's update event only during refresh
        ' prevents 2-part update of multi-control settings from
        ' triggering an immediate update which sends random data
        ' to the Canister
        If Visible And FormLoaded = True Then
            ' FormLoaded is still False while TahoeSVID_Load runs, so a first show during loading
            ' relies on the load's own RefreshForm call instead.
            RefreshForm()
        End If
    End Sub

#End Region

#Region "Load Settings"

    Private Sub TahoeSVID_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The warning provider's padding is set from the same control collection as
        ' ErrorProvider1, so both icon sets line up on the same controls.
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)

        ' The grid must already have at least three columns, or Columns(i) throws.
        For i = 0 To 2
            With dgvSvidAddress.Columns(i)
                .HeaderCell.Style.Font = New Font("Arial", 8, FontStyle.Regular)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        Next

        ' With OwnerDrawFixed, tabs are all one size and their headers show only what a DrawItem
        ' handler paints.
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed

        ' Loop A, loop B and miscellaneous readback controls are gathered here before
        ' BuildControlDictionary and RefreshForm are called.
        lstAlwaysUpdate = New List(Of Control) From {txtLoopASVIDAddress, _
                                                    picLoopADataFrameError, _
                                                    picLoopAParityError, _
                                                    picLoopAICCMaxError, _
                                                    picLoopAThermalAlert, _
                                                    picLoopAVRSettled, _
                                                    txtLoopATemperatureDEC, _
                                                    txtLoopATemperatureHEX, _
                                                    txtLoopATemperatureZoneHEX, _
                                                    txtLoopAIoutDEC, _
                                                    txtLoopAIoutHEX, _
                                                    txtLoopAPinDEC, _
                                                    txtLoopAPinHex, _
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
                                                    txtLoopBIoutDEC, _
                                                    txtLoopBIoutHEX, _
                                                    txtLoopBPinDEC, _
                                                    txtLoopBPinHEX, _
                                                    txtLoopBSRSlowDEC, _
                                                    txtLoopBEnableToSVIDReadyDEC, _
                                                    txtLoopBLoadlineSlope, _
                                                    txtLoopBI2CVID, _
                                                    txtMiscProductID, _
                                                    txtMiscProductRevision, _
                                                    txtMiscCapability, _
                                                    txtMaxInputPower _
                                                    }


        BuildControlDictionary()
        RefreshForm()

        ' The timer starts only after the first refresh has filled the controls.
        tmrErrorProvider.Start()

        ' This is set last so the visibility handler is active only once every step above has
        ' completed.
        FormLoaded = True
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim handleParam As CreateParams

            ' The base parameters are taken first and one extra extended-style bit is OR'd in, so
            ' every style the base already set is kept.
            handleParam = MyBase.CreateParams
            handleParam.ExStyle = handleParam.ExStyle Or &H2000000

            Return (handleParam)
        End Get

    End Property

#End Region

End Class
