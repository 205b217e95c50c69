''' <summary>
''' A read-only lookup window listing each code 00 to FF with its voltage in 5 mV and 10 mV step
''' modes.
''' </summary>
Public Class VIDSVIDR1Table
    Public lvwlist As System.Windows.Forms.ListView
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 257 rows by 3 columns, and only rows 0 to 255
    ''' are filled.
    ''' </summary>
    Dim lvwlistItem(256, 2) As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GenerateVIDTable()

    End Sub


    Private Sub GenerateVIDTable()
        '00000
        lvwlistItem(0, 0) = "00"
        ' Code 00 is listed as 0 V in both modes rather than taken from the formula below.
        lvwlistItem(0, 1) = "0.000"
        lvwlistItem(0, 2) = "0.000"

        '00001-11111
        For i As Integer = 1 To 255
            ' Codes are padded to two hex digits, e.g. 10 gives "0A".
            lvwlistItem(i, 0) = Hex(i).PadLeft(2, "0"c) ' HEX number
            ' Code i is (i + 49) steps, e.g. 01 gives 0.250 V and 0.500 V, and FF gives 1.520 V
            ' and 3.040 V.
            lvwlistItem(i, 1) = Format((i + 49) * 0.005, "0.000") ' calculate VID for fivemV
            lvwlistItem(i, 2) = Format((i + 49) * 0.01, "0.000") ' calculate Voltage for tenmV
        Next

        Dim lvi As ListViewItem
        For i As Integer = 0 To 255
            lvi = Me.lvwRegDecode.Items.Add(lvwlistItem(i, 0))
            lvi.SubItems.Add(lvwlistItem(i, 1))
            lvi.SubItems.Add(lvwlistItem(i, 2))

            ' SubItems(0) is the item's own text cell, so all three cells get the tint.
            lvi.SubItems(0).BackColor = Color.LightYellow
            lvi.SubItems(1).BackColor = Color.LightYellow
            lvi.SubItems(2).BackColor = Color.LightYellow
        Next

    End Sub


End Class
