<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PicSVIDR1FCCMUC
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PicSVIDR1FCCMUC))
        Me.picFCCM = New System.Windows.Forms.PictureBox()
        CType(Me.picFCCM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picFCCM
        '
        Me.picFCCM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFCCM.Image = CType(resources.GetObject("picFCCM.Image"), System.Drawing.Image)
        Me.picFCCM.Location = New System.Drawing.Point(0, 2)
        Me.picFCCM.Name = "picFCCM"
        Me.picFCCM.Size = New System.Drawing.Size(258, 71)
        Me.picFCCM.TabIndex = 0
        Me.picFCCM.TabStop = False
        '
        'PicFCCMUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.picFCCM)
        Me.Name = "PicFCCMUC"
        Me.Size = New System.Drawing.Size(264, 74)
        CType(Me.picFCCM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picFCCM As System.Windows.Forms.PictureBox

End Class
