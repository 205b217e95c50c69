''' <summary>
''' Picks the family and part number for the MIC file generator: one radio button and part list
''' per family, read by the caller after the dialog closes.
''' </summary>
Public Class SelectDevice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All four radio buttons are added straight to the form, so they form one group and checking
    ''' one clears the others.
    ''' </summary>
    Friend WithEvents radTahoe As New RadioButton
    Friend WithEvents radSierraA As New RadioButton
    Friend WithEvents radSierraB As New RadioButton
    Friend WithEvents radSequoia As New RadioButton
    Friend WithEvents cboTahoe As New ComboBox
    Friend WithEvents cboSierraA As New ComboBox
    Friend WithEvents cboSierraB As New ComboBox
    Friend WithEvents cboSequoia As New ComboBox
    Friend WithEvents btnOK As New Button

    Public Sub New()
        ' The row argument sets the vertical position. Row 2 puts the radio at y 15 + 56 = 71 and
        ' its combo at 69. Each combo starts on its first part.
        AddFamily(radTahoe, cboTahoe, "Tahoe", 0, {PN_XDPE10250A, PN_XDPE10251A, PN_XDPE10280A, PN_XDPE10281A})
        AddFamily(radSierraA, cboSierraA, "Sierra A", 1, {PN_XDPE12250A, PN_XDPE12254A, PN_XDPE12283A, PN_XDPE12284A, PN_XDPE12286A})
        AddFamily(radSierraB, cboSierraB, "Sierra B/C", 2, {PN_XDPE12250B, PN_XDPE12254B, PN_XDPE12283B, PN_XDPE12284B, PN_XDPE12286B,
                                                          PN_XDPE12250C, PN_XDPE12254C, PN_XDPE12283C, PN_XDPE12284C, PN_XDPE12286C})
        AddFamily(radSequoia, cboSequoia, "Sequoia", 3, {PN_XDPE14243A, PN_XDPE14283A, PN_XDPE14284A, PN_XDPE14286A, PN_XDPE18284A, PN_XDPE18287A})
        ' Tahoe starts checked. Pressing OK without touching anything therefore returns the Tahoe
        ' family with its first part.
        radTahoe.Checked = True
        btnOK.Location = New Point(100, 130)
        btnOK.Text = "OK"
        Me.Controls.Add(btnOK)
        ' Pressing Enter anywhere on the form triggers btnOK.
        Me.AcceptButton = btnOK
        Me.ClientSize = New Size(276, 165)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Select a Device"
    End Sub

    Private Sub AddFamily(ByVal rad As RadioButton, ByVal cbo As ComboBox, ByVal family As String, ByVal row As Integer, ByVal parts() As String)
        rad.Text = family
        rad.Location = New Point(20, 15 + 28 * row)
        rad.AutoSize = True
        cbo.DropDownStyle = ComboBoxStyle.DropDownList
        cbo.Items.AddRange(parts)
        cbo.SelectedIndex = 0
        cbo.Location = New Point(130, 13 + 28 * row)
        Me.Controls.Add(rad)
        Me.Controls.Add(cbo)
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' OK only closes the form. It neither checks nor stores the selection.
        Me.Close()
    End Sub
End Class
