<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PicSVIDR1DEUC
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PicSVIDR1DEUC))
        Me.picDE = New System.Windows.Forms.PictureBox()
        CType(Me.picDE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picDE
        '
        Me.picDE.BackColor = System.Drawing.Color.White
        Me.picDE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDE.Image = CType(resources.GetObject("picDE.Image"), System.Drawing.Image)
        Me.picDE.Location = New System.Drawing.Point(3, 3)
        Me.picDE.Name = "picDE"
        Me.picDE.Size = New System.Drawing.Size(262, 79)
        Me.picDE.TabIndex = 0
        Me.picDE.TabStop = False
        '
        'PicDEUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.picDE)
        Me.Name = "PicDEUC"
        Me.Size = New System.Drawing.Size(270, 83)
        CType(Me.picDE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picDE As System.Windows.Forms.PictureBox

End Class
