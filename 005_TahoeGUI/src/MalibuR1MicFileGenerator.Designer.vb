<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MalibuR1MicFileGenerator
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
        Me.components = New System.ComponentModel.Container()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.btnClearSelected = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblImageOffset = New System.Windows.Forms.Label()
        Me.nudGPR = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudNoImages = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudFirstUSerImage = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudGPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNoImages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFirstUSerImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClearAll
        '
        Me.btnClearAll.BackColor = System.Drawing.Color.White
        Me.btnClearAll.Location = New System.Drawing.Point(297, 343)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(100, 27)
        Me.btnClearAll.TabIndex = 504
        Me.btnClearAll.Text = "Clear all xsf files"
        Me.btnClearAll.UseVisualStyleBackColor = False
        Me.btnClearAll.Visible = False
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.Color.White
        Me.btnLoad.Location = New System.Drawing.Point(297, 561)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(100, 27)
        Me.btnLoad.TabIndex = 503
        Me.btnLoad.Text = "Load mic file"
        Me.btnLoad.UseVisualStyleBackColor = False
        '
        'btnCreate
        '
        Me.btnCreate.BackColor = System.Drawing.Color.White
        Me.btnCreate.Location = New System.Drawing.Point(297, 525)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(100, 27)
        Me.btnCreate.TabIndex = 502
        Me.btnCreate.Text = "Create mic file"
        Me.btnCreate.UseVisualStyleBackColor = False
        '
        'btnClearSelected
        '
        Me.btnClearSelected.BackColor = System.Drawing.Color.White
        Me.btnClearSelected.Location = New System.Drawing.Point(297, 376)
        Me.btnClearSelected.Name = "btnClearSelected"
        Me.btnClearSelected.Size = New System.Drawing.Size(115, 27)
        Me.btnClearSelected.TabIndex = 501
        Me.btnClearSelected.Text = "Delete Selected file"
        Me.btnClearSelected.UseVisualStyleBackColor = False
        Me.btnClearSelected.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.White
        Me.btnBrowse.Location = New System.Drawing.Point(352, 433)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(60, 27)
        Me.btnBrowse.TabIndex = 500
        Me.btnBrowse.Text = "Add file"
        Me.btnBrowse.UseVisualStyleBackColor = False
        Me.btnBrowse.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 15)
        Me.Label1.TabIndex = 930
        Me.Label1.Text = "offset resistor"
        Me.ToolTip1.SetToolTip(Me.Label1, "XADDR1 is used to select the image. The  actual i2c address is determined by both" & _
                " XADDR1 and XADDR1 resistor values.")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(175, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(145, 15)
        Me.Label20.TabIndex = 506
        Me.Label20.Text = ".xsf Configuration File"
        '
        'lblImageOffset
        '
        Me.lblImageOffset.AutoSize = True
        Me.lblImageOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImageOffset.Location = New System.Drawing.Point(176, 571)
        Me.lblImageOffset.Name = "lblImageOffset"
        Me.lblImageOffset.Size = New System.Drawing.Size(56, 13)
        Me.lblImageOffset.TabIndex = 925
        Me.lblImageOffset.Text = "GPR  Reg"
        Me.lblImageOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudGPR
        '
        Me.nudGPR.Hexadecimal = True
        Me.nudGPR.Location = New System.Drawing.Point(236, 568)
        Me.nudGPR.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudGPR.Name = "nudGPR"
        Me.nudGPR.Size = New System.Drawing.Size(55, 20)
        Me.nudGPR.TabIndex = 924
        Me.nudGPR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 543)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 929
        Me.Label3.Text = "First User Images"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudNoImages
        '
        Me.nudNoImages.Hexadecimal = True
        Me.nudNoImages.Location = New System.Drawing.Point(100, 566)
        Me.nudNoImages.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudNoImages.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNoImages.Name = "nudNoImages"
        Me.nudNoImages.Size = New System.Drawing.Size(55, 20)
        Me.nudNoImages.TabIndex = 927
        Me.nudNoImages.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNoImages.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 568)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 932
        Me.Label2.Text = "Number of Images"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudFirstUSerImage
        '
        Me.nudFirstUSerImage.Hexadecimal = True
        Me.nudFirstUSerImage.Location = New System.Drawing.Point(100, 540)
        Me.nudFirstUSerImage.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudFirstUSerImage.Name = "nudFirstUSerImage"
        Me.nudFirstUSerImage.Size = New System.Drawing.Size(55, 20)
        Me.nudFirstUSerImage.TabIndex = 931
        Me.nudFirstUSerImage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MalibuR1MicFileGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 594)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudFirstUSerImage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudNoImages)
        Me.Controls.Add(Me.lblImageOffset)
        Me.Controls.Add(Me.nudGPR)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.btnClearSelected)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label1)
        Me.Name = "MalibuR1MicFileGenerator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Malibu Mic File Generator"
        CType(Me.nudGPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNoImages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFirstUSerImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents btnClearSelected As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblImageOffset As System.Windows.Forms.Label
    Friend WithEvents nudGPR As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudNoImages As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudFirstUSerImage As System.Windows.Forms.NumericUpDown
End Class
