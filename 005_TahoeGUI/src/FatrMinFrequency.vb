''' <summary>
''' Lets the user pick a frequency range and then a minimum frequency inside it, and on closing
''' turns the two choices into the public Exponent and Mantissa fields for the caller to read. Load
''' selects the first range, which raises SelectedIndexChanged and fills the minimum-frequency list
''' from one row of a 13-by-8 table. Each table row holds values about half those of the row above.
''' </summary>
Public Class FatrMinFrequency
    Public Exponent As Integer
    Public Mantissa As Integer


    Private Sub FatrMinFrequency_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The eight list entries map to mantissas 8 to 15, so the first entry gives 8 and the last
        ' gives 15.
        Mantissa = cboMinFreq.SelectedIndex + 8
        Exponent = cboFreqRange.SelectedIndex
    End Sub

    Private Sub FatrMinFrequency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting an index raises SelectedIndexChanged, which fills cboMinFreq before the user
        ' sees it. The range combo must hold at most 13 items, one per table row.
        cboFreqRange.SelectedIndex = 0
    End Sub

    Private Sub cboFreqRange_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFreqRange.SelectedIndexChanged

        Dim FrequencyArray(,) As Single = {{3753.75, 3336.67, 3003, 2730, 2502.5, 2310, 2145, 2002}, _
                                {1876.88, 1668.34, 1501.5, 1365, 1251.25, 1155, 1072.5, 1001}, _
                                {938.44, 834.17, 750.75, 682.5, 625.63, 577.5, 536.25, 500.5}, _
                                {469.22, 417.08, 375.38, 341.25, 312.81, 288.75, 268.13, 250.25}, _
                                {234.61, 208.54, 187.69, 170.63, 156.41, 144.38, 134.06, 125.13}, _
                                {117.3, 104.27, 93.84, 85.31, 78.2, 72.19, 67.03, 62.56}, _
                                {58.65, 52.14, 46.92, 42.66, 39.1, 36.09, 33.52, 31.28}, _
                                {29.33, 26.07, 23.46, 21.33, 19.55, 18.05, 16.76, 15.64}, _
                                {14.66, 13.03, 11.73, 10.66, 9.78, 9.02, 8.38, 7.82}, _
                                {7.33, 6.52, 5.87, 5.33, 4.89, 4.51, 4.19, 3.91}, _
                                {3.67, 3.26, 2.93, 2.67, 2.44, 2.26, 2.09, 1.96}, _
                                {1.83, 1.63, 1.47, 1.33, 1.22, 1.13, 1.05, 0.98}, _
                                {0.92, 0.81, 0.73, 0.67, 0.61, 0.56, 0.52, 0.49}}


        cboMinFreq.Items.Clear()
        For x As Integer = 0 To 7
            ' Row is the range index and column is the entry position, so range 1, entry 0 lists
            ' 1876.88.
            cboMinFreq.Items.Add(FrequencyArray(cboFreqRange.SelectedIndex, x))
        Next
        ' Each range change resets to the first, largest value, so closing without another pick
        ' gives Mantissa 8.
        cboMinFreq.SelectedIndex = 0

    End Sub
End Class
