' Opens the main form's tool windows from menu actions and from the selected device. Each window
' is kept in a field and reused while it still exists, or rebuilt otherwise. The design wizards
' run modally with the selected device's part number and are disposed once closed. The Oracle and
' trim patch windows stay modeless.
#Region " Imports "
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.GlobalVariables
Imports System.ComponentModel
#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements INotifyPropertyChanged

    Private Sub MalibuR1DesignWizard()
        ' The part number is read only when a new wizard is created: one that is not showing is made
        ' anew for the selected device.
        If frmMalibuR1WizardInitialConfigSelection Is Nothing OrElse frmMalibuR1WizardInitialConfigSelection.IsDisposed OrElse Not frmMalibuR1WizardInitialConfigSelection.Visible Then
            frmMalibuR1WizardInitialConfigSelection = New MalibuR1WizardInitialConfigSelection(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber)
        End If
        If frmMalibuR1WizardInitialConfigSelection.Visible Then
            frmMalibuR1WizardInitialConfigSelection.BringToFront()
        Else : frmMalibuR1WizardInitialConfigSelection.ShowDialog() : frmMalibuR1WizardInitialConfigSelection.Dispose()
        End If
    End Sub
    Private Sub MalibuR2DesignWizard()
        ' Same flow as the R1 wizard: after ShowDialog returns, the form is disposed, so the next
        ' call builds a fresh one with the current part number.
        If frmMalibuR2WizardInitialConfigSelection Is Nothing OrElse frmMalibuR2WizardInitialConfigSelection.IsDisposed OrElse Not frmMalibuR2WizardInitialConfigSelection.Visible Then
            frmMalibuR2WizardInitialConfigSelection = New MalibuR2WizardInitialConfigSelection(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber)
        End If
        If frmMalibuR2WizardInitialConfigSelection.Visible Then
            frmMalibuR2WizardInitialConfigSelection.BringToFront()
        Else : frmMalibuR2WizardInitialConfigSelection.ShowDialog() : frmMalibuR2WizardInitialConfigSelection.Dispose()
        End If
    End Sub
    Private Sub tsmOracle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmOracle.Click
        ' Closing a form shown with Show disposes it, so the next click builds a new Oracle. A
        ' form that is still open is only brought to the front.
        If frmOracle Is Nothing OrElse frmOracle.IsDisposed Then
            frmOracle = New Oracle()
        End If
        If frmOracle.Visible = True Then
            frmOracle.BringToFront()
        Else : frmOracle.Show()
        End If
    End Sub
    Private Sub tsmTrimPatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTrimPatch.Click
        ' -1 means no device is selected. The family check then limits trim patching to MalibuR1
        ' devices.
        If SelectedDeviceIndex = -1 Then
            MsgBox("please select a Malibu device first.")
            Exit Sub
        End If
        If Not Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).Family = "MalibuR1" Then
            MsgBox("please select a Malibu device first.")
            Exit Sub
        End If

        ' Board status polling, the status text and the menu check are switched off together.
        ' Nothing here turns them back on when the trim patch window closes.
        CheckBoardStatus = False
        tssTelemetry.Text = "Telem Off"
        tsmEnableTelemetryUpdate.Checked = False

        If frmTrimPatch Is Nothing OrElse frmTrimPatch.IsDisposed Then
            frmTrimPatch = New MalibuR1TrimPatch()
        End If
        If frmTrimPatch.Visible Then
            frmTrimPatch.BringToFront()
        Else : frmTrimPatch.Show()
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the designer components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
