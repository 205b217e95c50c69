''' <summary>
''' Shows registers on pages 0x20 to 0x22 from the Tahoe register table, each with its address, bit
''' range, current value and decoded meaning for the selected group and device. Load builds the list
''' view and then fills it. FormLoaded blocks the main form's "Tahoe" PropertyChanged event and
''' visibility changes from refreshing until the list exists. RefreshForm copies the global group
''' and device selection before relisting.
''' </summary>
Public Class TahoeSummary
    Inherits System.Windows.Forms.Form

#Region " ListView Generation & Updates "

    Private WithEvents lvwSummary As FlickerFreeListView

    ''' <summary>
    ''' Each row has 15 columns; ListRegisters gets the row count from the total length divided by
    ''' 15.
    ''' </summary>
    Private regArray(,) As String = TahoeRegisterArray
    Private FormLoaded As Boolean = False

    Public WithEvents RegisterUpdate As MainForm = frmMain

    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Before Load finishes, lvwSummary is still Nothing, so ListRegisters would fail without
        ' the FormLoaded check.
        If e.PropertyName = "Tahoe" And FormLoaded Then
            RefreshForm()
        End If
    End Sub

    Private Sub TahoeSummary_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clearing the WithEvents field unhooks this form from the main form's PropertyChanged
        ' event after disposal.
        RegisterUpdate = Nothing
    End Sub

#End Region
    Private Sub TahoeTempSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And FormLoaded Then
            'The form became visible
            'Refresh the drop down lists and the combo boxes.
            RefreshForm()
        End If
    End Sub

    Private Sub Tahoe_Summary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' This must run before ListRegisters, which uses the lvwSummary field it sets.
        GenerateListView()
        ListRegisters()
        FormLoaded = True
    End Sub


    Private Sub RefreshForm()
        ' Load lists device 0 of group 0; showing the form then refreshes for the selected device.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ListRegisters()
    End Sub



    Private Sub GenerateListView()
        Dim lvtmp As New FlickerFreeListView

        lvtmp.Size = New Size(570, 470)
        lvtmp.Columns.Add("Register Name", 160, HorizontalAlignment.Center)
        lvtmp.Columns.Add("Page", 50, HorizontalAlignment.Center)
        lvtmp.Columns.Add("Address", 75, HorizontalAlignment.Center)
        lvtmp.Columns.Add("Data ", 60, HorizontalAlignment.Center)
        lvtmp.Columns.Add("Meaning ", 200, HorizontalAlignment.Center)
        lvtmp.Location = New System.Drawing.Point(5, 5)
        lvtmp.Name = "lvwSummary"
        lvtmp.View = View.Details
        lvtmp.FullRowSelect = True
        lvtmp.GridLines = True
        lvtmp.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lvtmp.BackColor = Color.AliceBlue
        ' The WithEvents field has to hold the new control before ListRegisters reads it.
        lvwSummary = lvtmp
        Me.Controls.Add(lvtmp)
        ' Anchoring on all four sides makes the list grow and shrink with the form.
        lvtmp.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
    End Sub

    Private Sub ListRegisters()
        Dim i As Integer
        Dim regval As Integer
        Dim address As String
        ' One RegisterClass is reused for every row, with its fields overwritten from the table
        ' each pass.
        Dim reg As New RegisterClass("", 32, 0, 0, 0, 0, "RW_2", 0, "", False, 0, 0, 0, 0, "", "")
        Dim Meaning As String
        Dim myColor() As Color = {Color.White, Color.FromArgb(222, 252, 222)}

        Dim idx As Integer = 0

        lvwSummary.Items.Clear()
        ' Length / 15 is floating-point division. With 300 cells it gives 20, so the loop covers
        ' rows 0 to 19.
        For i = 0 To ((regArray.Length / 15) - 1)
            reg.Page = regArray(i, 1)

            ' Rows on other pages are skipped before idx changes, so the shading alternates only
            ' among the rows that are listed.
            If (reg.Page >= 32 And reg.Page <= 34) = False Then Continue For

            reg.PageIndex = CInt(regArray(i, 2))
            reg.Address = regArray(i, 3)
            reg.Register = regArray(i, 0)
            reg.Start = CInt(regArray(i, 4))
            reg.Length = CInt(regArray(i, 5))
            reg.Signed = regArray(i, 9)
            reg.Delta = CSng(regArray(i, 10))
            reg.Offset = CSng(regArray(i, 11))
            reg.Max = CSng(regArray(i, 12))
            reg.Min = CSng(regArray(i, 13))
            reg.Unit = regArray(i, 14)
            ' The bit range runs from high bit to low bit. Start 4 and Length 3 at address 0x1A
            ' give "0x1A [6:4]".
            address = "0x" & Hex(reg.Address) & " [" & (reg.Start + (reg.Length) - 1).ToString & ":" & reg.Start.ToString & "]"
            regval = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
            Meaning = RegisterDecoder(reg, regval)
            Dim lvr As ListViewItem = lvwSummary.Items.Add(reg.Register)
            ' The page is padded to two hex digits, so page 32 shows as "0x20".
            lvr.SubItems.Add("0x" & Hex(reg.Page).PadLeft(2, "0"c))
            lvr.SubItems.Add(address)
            lvr.SubItems.Add("0x" & Hex(regval))
            lvr.SubItems.Add(Meaning)

            lvr.BackColor = myColor(idx)
            lvr.SubItems(0).BackColor = myColor(idx)
            lvr.SubItems(1).BackColor = myColor(idx)

            ' idx switches between 0 and 1, picking white and light green on alternate rows.
            idx = (idx + 1) Mod 2

        Next i
    End Sub
End Class
