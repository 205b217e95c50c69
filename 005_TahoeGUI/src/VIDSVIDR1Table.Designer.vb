<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VIDSVIDR1Table
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwRegDecode = New System.Windows.Forms.ListView()
        Me.HexNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fivemV = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tenmV = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'lvwRegDecode
        '
        Me.lvwRegDecode.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.HexNumber, Me.fivemV, Me.tenmV})
        Me.lvwRegDecode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwRegDecode.FullRowSelect = True
        Me.lvwRegDecode.GridLines = True
        Me.lvwRegDecode.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRegDecode.Location = New System.Drawing.Point(0, 0)
        Me.lvwRegDecode.Name = "lvwRegDecode"
        Me.lvwRegDecode.Size = New System.Drawing.Size(512, 529)
        Me.lvwRegDecode.TabIndex = 739
        Me.lvwRegDecode.UseCompatibleStateImageBehavior = False
        Me.lvwRegDecode.View = System.Windows.Forms.View.Details
        '
        'HexNumber
        '
        Me.HexNumber.Text = "Hex"
        Me.HexNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.HexNumber.Width = 44
        '
        'fivemV
        '
        Me.fivemV.Text = "5mV Step Mode Voltage"
        Me.fivemV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fivemV.Width = 222
        '
        'tenmV
        '
        Me.tenmV.Text = "10mV Step Mode Voltage"
        Me.tenmV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tenmV.Width = 222
        '
        'VIDTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 529)
        Me.Controls.Add(Me.lvwRegDecode)
        Me.Name = "VIDTable"
        Me.Text = "VID Table"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwRegDecode As System.Windows.Forms.ListView
    Friend WithEvents fivemV As System.Windows.Forms.ColumnHeader
    Friend WithEvents tenmV As System.Windows.Forms.ColumnHeader
    Friend WithEvents HexNumber As System.Windows.Forms.ColumnHeader
End Class
