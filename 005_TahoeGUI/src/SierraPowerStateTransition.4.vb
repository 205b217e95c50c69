' Updates the power-state-transition window for the device selected globally: it titles the window
' with the device's I2C address, shows or hides the loop B tab and polarity controls based on
' register values, then passes each control on the visible tabs to the RefreshForm overload.
Partial Public Class SierraPowerStateTransition
    Inherits System.Windows.Forms.Form

    Private Sub RefreshForm()
        ' Copy the global selection first, because every register read below is indexed by these
        ' two fields.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        If Use8BitAddress Then
            ' The 8-bit form is the stored address doubled, so 0x30 is shown as 0x60.
            Me.Text = "Power State Transition - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Power State Transition - " & "0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' A zero LP1_NPH_MAX hides loop B. The tab-count checks stop the tab from being removed
        ' twice or inserted twice.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX) = 0 Then
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        ' The value is padded to 16 binary digits, so the first two characters are its two highest
        ' bits. The polarity controls appear only when both bits are 0.
        If Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SPARE_CFG5), 16).Substring(0, 2) = "00" Then
            grpLoopAPOL.Visible = True
            pnlLoopAPOL.Visible = True
            grpLoopBPOL.Visible = True
            pnlLoopBPOL.Visible = True
        Else
            grpLoopAPOL.Visible = False
            pnlLoopAPOL.Visible = False
            grpLoopBPOL.Visible = False
            pnlLoopBPOL.Visible = False
        End If

        ' A loop B tab removed above is no longer in TabPages, so its controls are skipped.
        For Each tab As TabPage In tbcTopLevel.TabPages
            For Each Item As Control In tab.Controls
                RefreshForm(Item)
            Next
        Next
    End Sub
End Class
