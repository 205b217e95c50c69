<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpusStatusWordUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblLoopBWord0 = New System.Windows.Forms.Label()
        Me.lblLoopBWord8 = New System.Windows.Forms.Label()
        Me.lblLoopBWord15 = New System.Windows.Forms.Label()
        Me.lblLoopBWord1 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblLoopBWord9 = New System.Windows.Forms.Label()
        Me.lblLoopBWord2 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lblLoopAWord15 = New System.Windows.Forms.Label()
        Me.lblLoopAWord0 = New System.Windows.Forms.Label()
        Me.lblLoopBWord3 = New System.Windows.Forms.Label()
        Me.lblLoopBWord10 = New System.Windows.Forms.Label()
        Me.lblLoopBWord4 = New System.Windows.Forms.Label()
        Me.lblLoopAWord1 = New System.Windows.Forms.Label()
        Me.lblLoopAWord8 = New System.Windows.Forms.Label()
        Me.lblLoopBWord5 = New System.Windows.Forms.Label()
        Me.lblLoopBWord11 = New System.Windows.Forms.Label()
        Me.lblLoopAWord2 = New System.Windows.Forms.Label()
        Me.lblLoopAWord14 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblLoopBWord6 = New System.Windows.Forms.Label()
        Me.lblLoopBWord14 = New System.Windows.Forms.Label()
        Me.lblLoopBWord7 = New System.Windows.Forms.Label()
        Me.lblLoopAWord3 = New System.Windows.Forms.Label()
        Me.lblLoopBWord12 = New System.Windows.Forms.Label()
        Me.lblLoopAWord9 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.lblLoopBWord13 = New System.Windows.Forms.Label()
        Me.lblLoopAWord4 = New System.Windows.Forms.Label()
        Me.lblLoopAWord13 = New System.Windows.Forms.Label()
        Me.lblLoopAWord10 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblLoopAWord12 = New System.Windows.Forms.Label()
        Me.lblLoopAWord5 = New System.Windows.Forms.Label()
        Me.lblLoopAWord11 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.lblLoopAWord6 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.lblLoopAWord7 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLoopCWord0 = New System.Windows.Forms.Label()
        Me.lblLoopCWord8 = New System.Windows.Forms.Label()
        Me.lblLoopCWord15 = New System.Windows.Forms.Label()
        Me.lblLoopCWord1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLoopCWord9 = New System.Windows.Forms.Label()
        Me.lblLoopCWord2 = New System.Windows.Forms.Label()
        Me.lblLoopCWord3 = New System.Windows.Forms.Label()
        Me.lblLoopCWord10 = New System.Windows.Forms.Label()
        Me.lblLoopCWord4 = New System.Windows.Forms.Label()
        Me.lblLoopCWord5 = New System.Windows.Forms.Label()
        Me.lblLoopCWord11 = New System.Windows.Forms.Label()
        Me.lblLoopCWord6 = New System.Windows.Forms.Label()
        Me.lblLoopCWord14 = New System.Windows.Forms.Label()
        Me.lblLoopCWord7 = New System.Windows.Forms.Label()
        Me.lblLoopCWord12 = New System.Windows.Forms.Label()
        Me.lblLoopCWord13 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(122, 183)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(52, 13)
        Me.Label49.TabIndex = 155
        Me.Label49.Text = "Not Used"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(122, 162)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 154
        Me.Label48.Text = "Not Used"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(122, 141)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(52, 13)
        Me.Label47.TabIndex = 153
        Me.Label47.Text = "Not Used"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(87, 210)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(15, 13)
        Me.Label43.TabIndex = 152
        Me.Label43.Text = "B"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(67, 210)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(15, 13)
        Me.Label46.TabIndex = 151
        Me.Label46.Text = "A"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.Location = New System.Drawing.Point(8, 208)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(55, 17)
        Me.Label42.TabIndex = 150
        Me.Label42.Text = "Low Byte"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Location = New System.Drawing.Point(8, 17)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(55, 17)
        Me.Label41.TabIndex = 149
        Me.Label41.Text = "High Byte"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(55, 182)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 13)
        Me.Label33.TabIndex = 148
        Me.Label33.Text = "0"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(55, 161)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 147
        Me.Label34.Text = "1"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(55, 140)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(13, 13)
        Me.Label35.TabIndex = 146
        Me.Label35.Text = "2"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(55, 119)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(13, 13)
        Me.Label36.TabIndex = 145
        Me.Label36.Text = "3"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(55, 35)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 13)
        Me.Label37.TabIndex = 141
        Me.Label37.Text = "7"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(55, 56)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 142
        Me.Label38.Text = "6"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(55, 98)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 13)
        Me.Label39.TabIndex = 144
        Me.Label39.Text = "4"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(55, 77)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(13, 13)
        Me.Label40.TabIndex = 143
        Me.Label40.Text = "5"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(121, 374)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(97, 13)
        Me.Label32.TabIndex = 140
        Me.Label32.Text = "None of the Above"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(121, 57)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(106, 13)
        Me.Label31.TabIndex = 139
        Me.Label31.Text = "Iout Fault or Warning"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(121, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 13)
        Me.Label30.TabIndex = 138
        Me.Label30.Text = "Input Fault or Warning"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(121, 99)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(109, 13)
        Me.Label29.TabIndex = 137
        Me.Label29.Text = "MFR_SPECIFIC Fault"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(121, 121)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 13)
        Me.Label20.TabIndex = 136
        Me.Label20.Text = "POWER_GOOD Negated"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(121, 227)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 135
        Me.Label16.Text = "Not Used"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(121, 248)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 134
        Me.Label15.Text = "Unit is Off"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(121, 269)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 13)
        Me.Label14.TabIndex = 133
        Me.Label14.Text = "VOUT_OV_FAULT"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(121, 290)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 132
        Me.Label13.Text = "IOUT_OC_FAULT"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(121, 311)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 131
        Me.Label12.Text = "VIN_UV_FAULT"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(121, 332)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 130
        Me.Label11.Text = "Temperature Fault"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(121, 353)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 13)
        Me.Label10.TabIndex = 129
        Me.Label10.Text = "Comm Memory Logic Fault"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(121, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 128
        Me.Label9.Text = "Vout Fault or Warning"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopBWord0
        '
        Me.lblLoopBWord0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord0.Location = New System.Drawing.Point(88, 376)
        Me.lblLoopBWord0.Name = "lblLoopBWord0"
        Me.lblLoopBWord0.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord0.TabIndex = 119
        Me.lblLoopBWord0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord8
        '
        Me.lblLoopBWord8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord8.Location = New System.Drawing.Point(88, 185)
        Me.lblLoopBWord8.Name = "lblLoopBWord8"
        Me.lblLoopBWord8.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord8.TabIndex = 103
        Me.lblLoopBWord8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord15
        '
        Me.lblLoopBWord15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord15.Location = New System.Drawing.Point(88, 38)
        Me.lblLoopBWord15.Name = "lblLoopBWord15"
        Me.lblLoopBWord15.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord15.TabIndex = 96
        Me.lblLoopBWord15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord1
        '
        Me.lblLoopBWord1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord1.Location = New System.Drawing.Point(88, 355)
        Me.lblLoopBWord1.Name = "lblLoopBWord1"
        Me.lblLoopBWord1.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord1.TabIndex = 118
        Me.lblLoopBWord1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(87, 19)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(15, 13)
        Me.Label44.TabIndex = 88
        Me.Label44.Text = "B"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopBWord9
        '
        Me.lblLoopBWord9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord9.Location = New System.Drawing.Point(88, 164)
        Me.lblLoopBWord9.Name = "lblLoopBWord9"
        Me.lblLoopBWord9.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord9.TabIndex = 102
        Me.lblLoopBWord9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord2
        '
        Me.lblLoopBWord2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord2.Location = New System.Drawing.Point(88, 334)
        Me.lblLoopBWord2.Name = "lblLoopBWord2"
        Me.lblLoopBWord2.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord2.TabIndex = 117
        Me.lblLoopBWord2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(67, 19)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(15, 13)
        Me.Label45.TabIndex = 87
        Me.Label45.Text = "A"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopAWord15
        '
        Me.lblLoopAWord15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord15.Location = New System.Drawing.Point(70, 38)
        Me.lblLoopAWord15.Name = "lblLoopAWord15"
        Me.lblLoopAWord15.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord15.TabIndex = 86
        Me.lblLoopAWord15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord0
        '
        Me.lblLoopAWord0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord0.Location = New System.Drawing.Point(70, 376)
        Me.lblLoopAWord0.Name = "lblLoopAWord0"
        Me.lblLoopAWord0.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord0.TabIndex = 111
        Me.lblLoopAWord0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord3
        '
        Me.lblLoopBWord3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord3.Location = New System.Drawing.Point(88, 313)
        Me.lblLoopBWord3.Name = "lblLoopBWord3"
        Me.lblLoopBWord3.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord3.TabIndex = 116
        Me.lblLoopBWord3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord10
        '
        Me.lblLoopBWord10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord10.Location = New System.Drawing.Point(88, 143)
        Me.lblLoopBWord10.Name = "lblLoopBWord10"
        Me.lblLoopBWord10.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord10.TabIndex = 101
        Me.lblLoopBWord10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord4
        '
        Me.lblLoopBWord4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord4.Location = New System.Drawing.Point(88, 292)
        Me.lblLoopBWord4.Name = "lblLoopBWord4"
        Me.lblLoopBWord4.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord4.TabIndex = 115
        Me.lblLoopBWord4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord1
        '
        Me.lblLoopAWord1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord1.Location = New System.Drawing.Point(70, 355)
        Me.lblLoopAWord1.Name = "lblLoopAWord1"
        Me.lblLoopAWord1.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord1.TabIndex = 110
        Me.lblLoopAWord1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord8
        '
        Me.lblLoopAWord8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord8.Location = New System.Drawing.Point(70, 185)
        Me.lblLoopAWord8.Name = "lblLoopAWord8"
        Me.lblLoopAWord8.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord8.TabIndex = 95
        Me.lblLoopAWord8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord5
        '
        Me.lblLoopBWord5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord5.Location = New System.Drawing.Point(88, 271)
        Me.lblLoopBWord5.Name = "lblLoopBWord5"
        Me.lblLoopBWord5.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord5.TabIndex = 114
        Me.lblLoopBWord5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord11
        '
        Me.lblLoopBWord11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord11.Location = New System.Drawing.Point(88, 122)
        Me.lblLoopBWord11.Name = "lblLoopBWord11"
        Me.lblLoopBWord11.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord11.TabIndex = 100
        Me.lblLoopBWord11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord2
        '
        Me.lblLoopAWord2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord2.Location = New System.Drawing.Point(70, 334)
        Me.lblLoopAWord2.Name = "lblLoopAWord2"
        Me.lblLoopAWord2.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord2.TabIndex = 109
        Me.lblLoopAWord2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord14
        '
        Me.lblLoopAWord14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord14.Location = New System.Drawing.Point(70, 59)
        Me.lblLoopAWord14.Name = "lblLoopAWord14"
        Me.lblLoopAWord14.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord14.TabIndex = 89
        Me.lblLoopAWord14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(55, 374)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(13, 13)
        Me.Label73.TabIndex = 127
        Me.Label73.Text = "0"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord6
        '
        Me.lblLoopBWord6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord6.Location = New System.Drawing.Point(88, 250)
        Me.lblLoopBWord6.Name = "lblLoopBWord6"
        Me.lblLoopBWord6.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord6.TabIndex = 113
        Me.lblLoopBWord6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord14
        '
        Me.lblLoopBWord14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord14.Location = New System.Drawing.Point(88, 59)
        Me.lblLoopBWord14.Name = "lblLoopBWord14"
        Me.lblLoopBWord14.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord14.TabIndex = 97
        Me.lblLoopBWord14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord7
        '
        Me.lblLoopBWord7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord7.Location = New System.Drawing.Point(88, 229)
        Me.lblLoopBWord7.Name = "lblLoopBWord7"
        Me.lblLoopBWord7.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord7.TabIndex = 112
        Me.lblLoopBWord7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord3
        '
        Me.lblLoopAWord3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord3.Location = New System.Drawing.Point(70, 313)
        Me.lblLoopAWord3.Name = "lblLoopAWord3"
        Me.lblLoopAWord3.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord3.TabIndex = 108
        Me.lblLoopAWord3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord12
        '
        Me.lblLoopBWord12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord12.Location = New System.Drawing.Point(88, 101)
        Me.lblLoopBWord12.Name = "lblLoopBWord12"
        Me.lblLoopBWord12.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord12.TabIndex = 99
        Me.lblLoopBWord12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord9
        '
        Me.lblLoopAWord9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord9.Location = New System.Drawing.Point(70, 164)
        Me.lblLoopAWord9.Name = "lblLoopAWord9"
        Me.lblLoopAWord9.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord9.TabIndex = 94
        Me.lblLoopAWord9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(55, 353)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(13, 13)
        Me.Label74.TabIndex = 126
        Me.Label74.Text = "1"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBWord13
        '
        Me.lblLoopBWord13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBWord13.Location = New System.Drawing.Point(88, 80)
        Me.lblLoopBWord13.Name = "lblLoopBWord13"
        Me.lblLoopBWord13.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBWord13.TabIndex = 98
        Me.lblLoopBWord13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord4
        '
        Me.lblLoopAWord4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord4.Location = New System.Drawing.Point(70, 292)
        Me.lblLoopAWord4.Name = "lblLoopAWord4"
        Me.lblLoopAWord4.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord4.TabIndex = 107
        Me.lblLoopAWord4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord13
        '
        Me.lblLoopAWord13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord13.Location = New System.Drawing.Point(70, 80)
        Me.lblLoopAWord13.Name = "lblLoopAWord13"
        Me.lblLoopAWord13.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord13.TabIndex = 90
        Me.lblLoopAWord13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord10
        '
        Me.lblLoopAWord10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord10.Location = New System.Drawing.Point(70, 143)
        Me.lblLoopAWord10.Name = "lblLoopAWord10"
        Me.lblLoopAWord10.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord10.TabIndex = 93
        Me.lblLoopAWord10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(55, 332)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(13, 13)
        Me.Label75.TabIndex = 125
        Me.Label75.Text = "2"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord12
        '
        Me.lblLoopAWord12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord12.Location = New System.Drawing.Point(70, 101)
        Me.lblLoopAWord12.Name = "lblLoopAWord12"
        Me.lblLoopAWord12.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord12.TabIndex = 91
        Me.lblLoopAWord12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord5
        '
        Me.lblLoopAWord5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord5.Location = New System.Drawing.Point(70, 271)
        Me.lblLoopAWord5.Name = "lblLoopAWord5"
        Me.lblLoopAWord5.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord5.TabIndex = 106
        Me.lblLoopAWord5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord11
        '
        Me.lblLoopAWord11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord11.Location = New System.Drawing.Point(70, 122)
        Me.lblLoopAWord11.Name = "lblLoopAWord11"
        Me.lblLoopAWord11.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord11.TabIndex = 92
        Me.lblLoopAWord11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(55, 311)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(13, 13)
        Me.Label76.TabIndex = 124
        Me.Label76.Text = "3"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord6
        '
        Me.lblLoopAWord6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord6.Location = New System.Drawing.Point(70, 250)
        Me.lblLoopAWord6.Name = "lblLoopAWord6"
        Me.lblLoopAWord6.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord6.TabIndex = 105
        Me.lblLoopAWord6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(55, 227)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(13, 13)
        Me.Label80.TabIndex = 120
        Me.Label80.Text = "7"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord7
        '
        Me.lblLoopAWord7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord7.Location = New System.Drawing.Point(70, 229)
        Me.lblLoopAWord7.Name = "lblLoopAWord7"
        Me.lblLoopAWord7.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord7.TabIndex = 104
        Me.lblLoopAWord7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(55, 248)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(13, 13)
        Me.Label79.TabIndex = 121
        Me.Label79.Text = "6"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(55, 290)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(13, 13)
        Me.Label77.TabIndex = 123
        Me.Label77.Text = "4"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(55, 269)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(13, 13)
        Me.Label78.TabIndex = 122
        Me.Label78.Text = "5"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(105, 210)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "C"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopCWord0
        '
        Me.lblLoopCWord0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord0.Location = New System.Drawing.Point(106, 376)
        Me.lblLoopCWord0.Name = "lblLoopCWord0"
        Me.lblLoopCWord0.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord0.TabIndex = 172
        Me.lblLoopCWord0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord8
        '
        Me.lblLoopCWord8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord8.Location = New System.Drawing.Point(106, 185)
        Me.lblLoopCWord8.Name = "lblLoopCWord8"
        Me.lblLoopCWord8.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord8.TabIndex = 164
        Me.lblLoopCWord8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord15
        '
        Me.lblLoopCWord15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord15.Location = New System.Drawing.Point(106, 38)
        Me.lblLoopCWord15.Name = "lblLoopCWord15"
        Me.lblLoopCWord15.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord15.TabIndex = 157
        Me.lblLoopCWord15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord1
        '
        Me.lblLoopCWord1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord1.Location = New System.Drawing.Point(106, 355)
        Me.lblLoopCWord1.Name = "lblLoopCWord1"
        Me.lblLoopCWord1.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord1.TabIndex = 171
        Me.lblLoopCWord1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(105, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 156
        Me.Label6.Text = "C"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopCWord9
        '
        Me.lblLoopCWord9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord9.Location = New System.Drawing.Point(106, 164)
        Me.lblLoopCWord9.Name = "lblLoopCWord9"
        Me.lblLoopCWord9.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord9.TabIndex = 163
        Me.lblLoopCWord9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord2
        '
        Me.lblLoopCWord2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord2.Location = New System.Drawing.Point(106, 334)
        Me.lblLoopCWord2.Name = "lblLoopCWord2"
        Me.lblLoopCWord2.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord2.TabIndex = 170
        Me.lblLoopCWord2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord3
        '
        Me.lblLoopCWord3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord3.Location = New System.Drawing.Point(106, 313)
        Me.lblLoopCWord3.Name = "lblLoopCWord3"
        Me.lblLoopCWord3.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord3.TabIndex = 169
        Me.lblLoopCWord3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord10
        '
        Me.lblLoopCWord10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord10.Location = New System.Drawing.Point(106, 143)
        Me.lblLoopCWord10.Name = "lblLoopCWord10"
        Me.lblLoopCWord10.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord10.TabIndex = 162
        Me.lblLoopCWord10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord4
        '
        Me.lblLoopCWord4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord4.Location = New System.Drawing.Point(106, 292)
        Me.lblLoopCWord4.Name = "lblLoopCWord4"
        Me.lblLoopCWord4.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord4.TabIndex = 168
        Me.lblLoopCWord4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord5
        '
        Me.lblLoopCWord5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord5.Location = New System.Drawing.Point(106, 271)
        Me.lblLoopCWord5.Name = "lblLoopCWord5"
        Me.lblLoopCWord5.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord5.TabIndex = 167
        Me.lblLoopCWord5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord11
        '
        Me.lblLoopCWord11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord11.Location = New System.Drawing.Point(106, 122)
        Me.lblLoopCWord11.Name = "lblLoopCWord11"
        Me.lblLoopCWord11.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord11.TabIndex = 161
        Me.lblLoopCWord11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord6
        '
        Me.lblLoopCWord6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord6.Location = New System.Drawing.Point(106, 250)
        Me.lblLoopCWord6.Name = "lblLoopCWord6"
        Me.lblLoopCWord6.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord6.TabIndex = 166
        Me.lblLoopCWord6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord14
        '
        Me.lblLoopCWord14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord14.Location = New System.Drawing.Point(106, 59)
        Me.lblLoopCWord14.Name = "lblLoopCWord14"
        Me.lblLoopCWord14.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord14.TabIndex = 158
        Me.lblLoopCWord14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord7
        '
        Me.lblLoopCWord7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord7.Location = New System.Drawing.Point(106, 229)
        Me.lblLoopCWord7.Name = "lblLoopCWord7"
        Me.lblLoopCWord7.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord7.TabIndex = 165
        Me.lblLoopCWord7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord12
        '
        Me.lblLoopCWord12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord12.Location = New System.Drawing.Point(106, 101)
        Me.lblLoopCWord12.Name = "lblLoopCWord12"
        Me.lblLoopCWord12.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord12.TabIndex = 160
        Me.lblLoopCWord12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCWord13
        '
        Me.lblLoopCWord13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCWord13.Location = New System.Drawing.Point(106, 80)
        Me.lblLoopCWord13.Name = "lblLoopCWord13"
        Me.lblLoopCWord13.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopCWord13.TabIndex = 159
        Me.lblLoopCWord13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpusStatusWordUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLoopCWord0)
        Me.Controls.Add(Me.lblLoopCWord8)
        Me.Controls.Add(Me.lblLoopCWord15)
        Me.Controls.Add(Me.lblLoopCWord1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblLoopCWord9)
        Me.Controls.Add(Me.lblLoopCWord2)
        Me.Controls.Add(Me.lblLoopCWord3)
        Me.Controls.Add(Me.lblLoopCWord10)
        Me.Controls.Add(Me.lblLoopCWord4)
        Me.Controls.Add(Me.lblLoopCWord5)
        Me.Controls.Add(Me.lblLoopCWord11)
        Me.Controls.Add(Me.lblLoopCWord6)
        Me.Controls.Add(Me.lblLoopCWord14)
        Me.Controls.Add(Me.lblLoopCWord7)
        Me.Controls.Add(Me.lblLoopCWord12)
        Me.Controls.Add(Me.lblLoopCWord13)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblLoopBWord0)
        Me.Controls.Add(Me.lblLoopBWord8)
        Me.Controls.Add(Me.lblLoopBWord15)
        Me.Controls.Add(Me.lblLoopBWord1)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.lblLoopBWord9)
        Me.Controls.Add(Me.lblLoopBWord2)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.lblLoopAWord15)
        Me.Controls.Add(Me.lblLoopAWord0)
        Me.Controls.Add(Me.lblLoopBWord3)
        Me.Controls.Add(Me.lblLoopBWord10)
        Me.Controls.Add(Me.lblLoopBWord4)
        Me.Controls.Add(Me.lblLoopAWord1)
        Me.Controls.Add(Me.lblLoopAWord8)
        Me.Controls.Add(Me.lblLoopBWord5)
        Me.Controls.Add(Me.lblLoopBWord11)
        Me.Controls.Add(Me.lblLoopAWord2)
        Me.Controls.Add(Me.lblLoopAWord14)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.lblLoopBWord6)
        Me.Controls.Add(Me.lblLoopBWord14)
        Me.Controls.Add(Me.lblLoopBWord7)
        Me.Controls.Add(Me.lblLoopAWord3)
        Me.Controls.Add(Me.lblLoopBWord12)
        Me.Controls.Add(Me.lblLoopAWord9)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.lblLoopBWord13)
        Me.Controls.Add(Me.lblLoopAWord4)
        Me.Controls.Add(Me.lblLoopAWord13)
        Me.Controls.Add(Me.lblLoopAWord10)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.lblLoopAWord12)
        Me.Controls.Add(Me.lblLoopAWord5)
        Me.Controls.Add(Me.lblLoopAWord11)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.lblLoopAWord6)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.lblLoopAWord7)
        Me.Controls.Add(Me.Label79)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.Label78)
        Me.Name = "OpusStatusWordUC"
        Me.Size = New System.Drawing.Size(263, 404)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord8 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord15 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord1 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord9 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord2 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord15 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord10 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord8 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord11 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord14 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord14 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord7 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord12 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord9 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBWord13 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord13 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord10 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord12 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord11 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord6 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord7 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord8 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord15 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord9 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord10 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord11 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord14 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord7 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord12 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCWord13 As System.Windows.Forms.Label

End Class
