' Keeps the Intel SVID form in step with the selected device and builds its SVID address table.
' RefreshForm reads the selected group and device from GlobalVariables and sets the title from the
' device's I2C address. It shows or hides the Loop B tab from a register value, runs both loops'
' emulation-state checks, then calls the per-control RefreshForm overload on each enabled or
' always-updated control. The NumericUpDown handlers append an asterisk to the write button after
' any edit once the form is loaded, and restore text the user blanked out. Action_6_4 fills a
' 16-row grid of per-strap addresses for Loop A and Loop B.
Option Explicit On
Imports System.Math

Partial Public Class TahoeSVID
    Inherits System.Windows.Forms.Form

#Region "Form (General)"

    ''' <summary>
    ''' Does nothing past the index copy when no device is selected (index -1), so the title, tabs
    ''' and controls keep their last state.
    ''' </summary>
    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        If SelectedDeviceIndex = -1 Then Exit Sub

        'the text of this form 
        If GlobalVariables.Use8BitAddress Then
            ' In 8-bit mode the 7-bit address is shown shifted left one bit, e.g. 0x40 becomes
            ' "0x80"; PadLeft keeps two hex digits, so 0x5 shows as "05".
            Me.Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Intel SVID - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' A zero in LP1_NPH_MAX hides Loop B and a nonzero value shows it.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) = 0 Then
            'loop b needs to be removed
            If tbcTopLevel.TabPages.Count = 4 Then
                ' Removal only happens when all four pages are present, so repeated refreshes
                ' never try to remove tabLoopB twice.
                tbcTopLevel.TabPages.Remove(tabLoopB)

                lblLoopBAddressBase.Enabled = False
                cboLoopBAddressBase.Enabled = False
                ' The Loop B base combo is disabled with the tab, and SetError is called on it
                ' with an empty message.
                SetError(cboLoopBAddressBase, "")
            End If
        Else
            'loop b needs to be present
            If tbcTopLevel.TabPages.Count = 3 Then
                ' Insertion only happens when three pages are present, which keeps Loop B from
                ' being added twice; index 1 places it directly after the first page.
                tbcTopLevel.TabPages.Insert(1, tabLoopB)

                lblLoopBAddressBase.Enabled = True
                cboLoopBAddressBase.Enabled = True
            End If
        End If

        ' These run after the Loop B tab is settled and before the control loop, so each control's
        ' Enabled state is set by the time the loop reads it.
        LoopACheckSVIDEmulationState()
        LoopBCheckSVIDEmulationState()

        ' Only pages currently in the tab control are visited, so a hidden Loop B tab's controls
        ' are skipped. Only direct children of each page are passed to the per-control overload. A
        ' control must be enabled or listed in lstAlwaysUpdate to be refreshed.
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each c As Control In tp.Controls
                If c.Enabled Or lstAlwaysUpdate.Contains(c) Then RefreshForm(c)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The FormLoaded guard keeps values set during loading from adding the asterisk. Nothing in
    ''' this handler removes it again.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPinAlert.ValueChanged, _
                                                                                      nudLoopAICCMax.ValueChanged, _
                                                                                      nudLoopATempMax.ValueChanged, _
                                                                                      nudLoopATolerance.ValueChanged, _
                                                                                      nudLoopASRFast.ValueChanged, _
                                                                                      nudLoopAI2CIVID1I.ValueChanged, _
                                                                                      nudLoopAI2CIVID2I.ValueChanged, _
                                                                                     nudLoopAI2CIVID3I.ValueChanged, _
                                                                                      nudLoopAI2CVIDOffset.ValueChanged, _
                                                                                      nudLoopBICCMax.ValueChanged, _
                                                                                      nudLoopBTempMax.ValueChanged, _
                                                                                      nudLoopBTolerance.ValueChanged, _
                                                                                      nudLoopBSRFast.ValueChanged, _
                                                                                      nudLoopBI2CIVID1I.ValueChanged, _
                                                                                      nudLoopBI2CIVID2I.ValueChanged, _
                                                                                     nudLoopBI2CIVID3I.ValueChanged, _
                                                                                      nudLoopBI2CVIDOffset.ValueChanged, _
                                                                                      nudMiscDateCode.ValueChanged, _
                                                                                     nudMiscLotCode.ValueChanged, _
                                                                                     nudLoopAMaxInputPower.ValueChanged, _
                                                                                     nudLoopBMaxInputPower.ValueChanged, _
                                                                                     nudLoopAI2CPinAlert.ValueChanged, _
                                                                                     nudLoopBI2CPinAlert.ValueChanged
        If FormLoaded Then
            Dim Control As NumericUpDown = sender

            'update write button messages
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    ''' <summary>
    ''' A NumericUpDown keeps its text box as child control 1. If the user leaves it empty, the
    ''' current Value is written back as text.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPinAlert.Leave, _
                                                                                  nudLoopAICCMax.Leave, _
                                                                                  nudLoopATempMax.Leave, _
                                                                                  nudLoopATolerance.Leave, _
                                                                                  nudLoopASRFast.Leave, _
                                                                                  nudLoopAI2CIVID1I.Leave, _
                                                                                  nudLoopAI2CIVID2I.Leave, _
                                                                                  nudLoopAI2CIVID3I.Leave, _
                                                                                  nudLoopAI2CVIDOffset.Leave, _
                                                                                  nudLoopBICCMax.Leave, _
                                                                                  nudLoopBTempMax.Leave, _
                                                                                  nudLoopBTolerance.Leave, _
                                                                                  nudLoopBSRFast.Leave, _
                                                                                  nudLoopBI2CIVID1I.Leave, _
                                                                                  nudLoopBI2CIVID2I.Leave, _
                                                                                  nudLoopBI2CIVID3I.Leave, _
                                                                                  nudLoopBI2CVIDOffset.Leave, _
                                                                                  nudMiscDateCode.Leave, _
                                                                                  nudMiscLotCode.Leave, _
                                                                                  nudLoopAMaxInputPower.Leave, _
                                                                                  nudLoopBMaxInputPower.Leave, _
                                                                                  nudLoopAI2CPinAlert.Leave, _
                                                                                 nudLoopBI2CPinAlert.Leave
        Dim Control As NumericUpDown = sender

        ' The format is "0." padded with zeros to DecimalPlaces+2 characters, so with
        ' DecimalPlaces = 2 the format is "0.00" and a Value of 1.5 shows as "1.50".
        If Control.Controls(1).Text = "" Then Control.Controls(1).Text = Format(Control.Value, "0.".PadRight(Control.DecimalPlaces + 2, "0"c))
    End Sub

#End Region

    ''' <summary>
    ''' Each of the three arrays is indexed by cboSVIDAddressSetting.SelectedIndex, with a
    ''' placeholder at index 0. iBase is the step per row, iRadix a multiplier and iMaximum the wrap
    ''' for settings 1 to 6. BaseTable gives the 16 strap labels, one per grid row.
    ''' </summary>
    Private Sub Action_6_4()
        'SVID Address Table
        'ISL68137 datasheet table 36 

        Dim iBase() As Integer = {0, _
                                  1, 1, 2, 1, 1, 2, 1, 2, 4, 1, 2, 4}

        Dim iRadix() As Integer = {0, _
                                   1, 1, 1, 2, 2, 2, 1, 1, 1, 2, 2, 2}
        Dim iMaximum() As Integer = {0, _
                                     2, 4, 4, 2, 4, 4, 0, 0, 0, 0, 0, 0}
        Dim BaseTable() As String = {"Open", _
                                     "38.3KΩ", _
                                     "29.4KΩ", _
                                     "22.6KΩ", _
                                     "17.4KΩ", _
                                     "13.3KΩ", _
                                     "10.2KΩ", _
                                     "7.87KΩ", _
                                     "6.04KΩ", _
                                     "4.64KΩ", _
                                     "3.57KΩ", _
                                     "2.67KΩ", _
                                     "2KΩ", _
                                     "1.47KΩ", _
                                     "1.07KΩ", _
                                     "787Ω"}

        ' A base index of 14 marks that loop as "Disabled" in every row.
        Dim LoopABaseIndex As Integer = cboLoopAAddressBase.SelectedIndex
        Dim LoopBBaseIndex As Integer = cboLoopBAddressBase.SelectedIndex

        dgvSvidAddress.Rows.Clear()                    'and initialise it to nothing ...

        'tabulate the addresses from here ...

        For i = 0 To 15

            Dim RowContents As Integer = dgvSvidAddress.Rows.Add
            With dgvSvidAddress.Rows(RowContents)
                .Cells(0).Value = BaseTable(i)

                'loop A ...
                If LoopABaseIndex = 14 Then
                    .Cells(1).Value = "Disabled"
                Else
                    ' Settings 1 to 6 wrap before scaling. For example, setting 2 has step 1, max
                    ' 4 and radix 1; with base index 3 and row 2, (3+2) Mod 4 = 1, then 1 × 1 = 1.
                    If (cboSVIDAddressSetting.SelectedIndex >= 1) And (cboSVIDAddressSetting.SelectedIndex <= 6) Then
                        Dim iNext As Integer = (((cboLoopAAddressBase.SelectedIndex) + (i * iBase(cboSVIDAddressSetting.SelectedIndex))) Mod (iMaximum(cboSVIDAddressSetting.SelectedIndex))) * (iRadix(cboSVIDAddressSetting.SelectedIndex))
                        .Cells(1).Value = iNext.ToString
                    ElseIf (cboSVIDAddressSetting.SelectedIndex >= 7) And (cboSVIDAddressSetting.SelectedIndex <= 12) Then
                        Dim iNext As Integer = (((cboLoopAAddressBase.SelectedIndex) + (i * iBase(cboSVIDAddressSetting.SelectedIndex))) * (iRadix(cboSVIDAddressSetting.SelectedIndex))) Mod (15)
                        .Cells(1).Value = iNext.ToString
                    Else
                        ' A setting index of 0, or no selection at all, leaves the address cell
                        ' blank.
                        .Cells(1).Value = ""
                    End If
                End If
                'END loop A ...

                'loop B
                If LoopBBaseIndex = 14 Then
                    .Cells(2).Value = "Disabled"
                Else
                    ' This uses the same two formulas as Loop A, with cboLoopBAddressBase as the
                    ' base.
                    If (cboSVIDAddressSetting.SelectedIndex >= 1) And (cboSVIDAddressSetting.SelectedIndex <= 6) Then
                        Dim iNext As Integer = (((cboLoopBAddressBase.SelectedIndex) + (i * iBase(cboSVIDAddressSetting.SelectedIndex))) Mod (iMaximum(cboSVIDAddressSetting.SelectedIndex))) * (iRadix(cboSVIDAddressSetting.SelectedIndex))
                        .Cells(2).Value = iNext.ToString
                    ElseIf (cboSVIDAddressSetting.SelectedIndex >= 7) And (cboSVIDAddressSetting.SelectedIndex <= 12) Then
                        Dim iNext As Integer = (((cboLoopBAddressBase.SelectedIndex) + (i * iBase(cboSVIDAddressSetting.SelectedIndex))) * (iRadix(cboSVIDAddressSetting.SelectedIndex))) Mod (15)
                        .Cells(2).Value = iNext.ToString
                    Else
                        .Cells(2).Value = ""
                    End If

                End If
                'END loop B

            End With

            ' Row i matches the row just added only because the grid was cleared before the loop.
            dgvSvidAddress.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next

    End Sub
End Class
