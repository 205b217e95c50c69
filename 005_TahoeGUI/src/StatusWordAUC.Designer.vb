<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusWordAUC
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
        Me.lblLoopAWord15 = New System.Windows.Forms.Label()
        Me.lblLoopAWord0 = New System.Windows.Forms.Label()
        Me.lblLoopAWord1 = New System.Windows.Forms.Label()
        Me.lblLoopAWord8 = New System.Windows.Forms.Label()
        Me.lblLoopAWord2 = New System.Windows.Forms.Label()
        Me.lblLoopAWord14 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.lblLoopAWord3 = New System.Windows.Forms.Label()
        Me.lblLoopAWord9 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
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
        Me.pnlStatusWord = New System.Windows.Forms.Panel()
        Me.pnlStatusWord.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(99, 182)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(52, 13)
        Me.Label49.TabIndex = 85
        Me.Label49.Text = "Not Used"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(99, 161)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 84
        Me.Label48.Text = "Not Used"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(99, 140)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(52, 13)
        Me.Label47.TabIndex = 83
        Me.Label47.Text = "Not Used"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.Location = New System.Drawing.Point(3, 207)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(55, 17)
        Me.Label42.TabIndex = 80
        Me.Label42.Text = "Low Byte"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Location = New System.Drawing.Point(3, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(55, 17)
        Me.Label41.TabIndex = 79
        Me.Label41.Text = "High Byte"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(71, 181)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 13)
        Me.Label33.TabIndex = 78
        Me.Label33.Text = "0"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(71, 160)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 77
        Me.Label34.Text = "1"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(71, 139)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(13, 13)
        Me.Label35.TabIndex = 76
        Me.Label35.Text = "2"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(71, 118)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(13, 13)
        Me.Label36.TabIndex = 75
        Me.Label36.Text = "3"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(71, 34)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 13)
        Me.Label37.TabIndex = 71
        Me.Label37.Text = "7"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(71, 55)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 72
        Me.Label38.Text = "6"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(71, 97)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 13)
        Me.Label39.TabIndex = 74
        Me.Label39.Text = "4"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(71, 76)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(13, 13)
        Me.Label40.TabIndex = 73
        Me.Label40.Text = "5"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(98, 373)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(97, 13)
        Me.Label32.TabIndex = 70
        Me.Label32.Text = "None of the Above"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(98, 56)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(106, 13)
        Me.Label31.TabIndex = 69
        Me.Label31.Text = "Iout Fault or Warning"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(98, 77)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 13)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "Input Fault or Warning"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(98, 98)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(109, 13)
        Me.Label29.TabIndex = 67
        Me.Label29.Text = "MFR_SPECIFIC Fault"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(98, 120)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 13)
        Me.Label20.TabIndex = 66
        Me.Label20.Text = "POWER_GOOD Negated"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(98, 226)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "Not Used"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(98, 247)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "Unit is Off"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(98, 268)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 13)
        Me.Label14.TabIndex = 60
        Me.Label14.Text = "VOUT_OV_FAULT"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(98, 289)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "IOUT_OC_FAULT"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(98, 310)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "VIN_UV_FAULT"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(98, 331)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "Temperature Fault"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(98, 352)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 13)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "Comm, Memory, Logic Fault"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(98, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Vout Fault or Warning"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopAWord15
        '
        Me.lblLoopAWord15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord15.Location = New System.Drawing.Point(86, 37)
        Me.lblLoopAWord15.Name = "lblLoopAWord15"
        Me.lblLoopAWord15.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord15.TabIndex = 2
        Me.lblLoopAWord15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord0
        '
        Me.lblLoopAWord0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord0.Location = New System.Drawing.Point(85, 375)
        Me.lblLoopAWord0.Name = "lblLoopAWord0"
        Me.lblLoopAWord0.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord0.TabIndex = 38
        Me.lblLoopAWord0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord1
        '
        Me.lblLoopAWord1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord1.Location = New System.Drawing.Point(85, 354)
        Me.lblLoopAWord1.Name = "lblLoopAWord1"
        Me.lblLoopAWord1.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord1.TabIndex = 37
        Me.lblLoopAWord1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord8
        '
        Me.lblLoopAWord8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord8.Location = New System.Drawing.Point(86, 184)
        Me.lblLoopAWord8.Name = "lblLoopAWord8"
        Me.lblLoopAWord8.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord8.TabIndex = 12
        Me.lblLoopAWord8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord2
        '
        Me.lblLoopAWord2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord2.Location = New System.Drawing.Point(85, 333)
        Me.lblLoopAWord2.Name = "lblLoopAWord2"
        Me.lblLoopAWord2.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord2.TabIndex = 36
        Me.lblLoopAWord2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord14
        '
        Me.lblLoopAWord14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord14.Location = New System.Drawing.Point(86, 58)
        Me.lblLoopAWord14.Name = "lblLoopAWord14"
        Me.lblLoopAWord14.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord14.TabIndex = 6
        Me.lblLoopAWord14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(70, 373)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(13, 13)
        Me.Label73.TabIndex = 54
        Me.Label73.Text = "0"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord3
        '
        Me.lblLoopAWord3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord3.Location = New System.Drawing.Point(85, 312)
        Me.lblLoopAWord3.Name = "lblLoopAWord3"
        Me.lblLoopAWord3.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord3.TabIndex = 35
        Me.lblLoopAWord3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord9
        '
        Me.lblLoopAWord9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord9.Location = New System.Drawing.Point(86, 163)
        Me.lblLoopAWord9.Name = "lblLoopAWord9"
        Me.lblLoopAWord9.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord9.TabIndex = 11
        Me.lblLoopAWord9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(70, 352)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(13, 13)
        Me.Label74.TabIndex = 53
        Me.Label74.Text = "1"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord4
        '
        Me.lblLoopAWord4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord4.Location = New System.Drawing.Point(85, 291)
        Me.lblLoopAWord4.Name = "lblLoopAWord4"
        Me.lblLoopAWord4.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord4.TabIndex = 34
        Me.lblLoopAWord4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord13
        '
        Me.lblLoopAWord13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord13.Location = New System.Drawing.Point(86, 79)
        Me.lblLoopAWord13.Name = "lblLoopAWord13"
        Me.lblLoopAWord13.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord13.TabIndex = 7
        Me.lblLoopAWord13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord10
        '
        Me.lblLoopAWord10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord10.Location = New System.Drawing.Point(86, 142)
        Me.lblLoopAWord10.Name = "lblLoopAWord10"
        Me.lblLoopAWord10.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord10.TabIndex = 10
        Me.lblLoopAWord10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(70, 331)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(13, 13)
        Me.Label75.TabIndex = 52
        Me.Label75.Text = "2"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord12
        '
        Me.lblLoopAWord12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord12.Location = New System.Drawing.Point(86, 100)
        Me.lblLoopAWord12.Name = "lblLoopAWord12"
        Me.lblLoopAWord12.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord12.TabIndex = 8
        Me.lblLoopAWord12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord5
        '
        Me.lblLoopAWord5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord5.Location = New System.Drawing.Point(85, 270)
        Me.lblLoopAWord5.Name = "lblLoopAWord5"
        Me.lblLoopAWord5.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord5.TabIndex = 33
        Me.lblLoopAWord5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord11
        '
        Me.lblLoopAWord11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord11.Location = New System.Drawing.Point(86, 121)
        Me.lblLoopAWord11.Name = "lblLoopAWord11"
        Me.lblLoopAWord11.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord11.TabIndex = 9
        Me.lblLoopAWord11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(70, 310)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(13, 13)
        Me.Label76.TabIndex = 51
        Me.Label76.Text = "3"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord6
        '
        Me.lblLoopAWord6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord6.Location = New System.Drawing.Point(85, 249)
        Me.lblLoopAWord6.Name = "lblLoopAWord6"
        Me.lblLoopAWord6.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord6.TabIndex = 32
        Me.lblLoopAWord6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(70, 226)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(13, 13)
        Me.Label80.TabIndex = 47
        Me.Label80.Text = "7"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAWord7
        '
        Me.lblLoopAWord7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAWord7.Location = New System.Drawing.Point(85, 228)
        Me.lblLoopAWord7.Name = "lblLoopAWord7"
        Me.lblLoopAWord7.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAWord7.TabIndex = 29
        Me.lblLoopAWord7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(70, 247)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(13, 13)
        Me.Label79.TabIndex = 48
        Me.Label79.Text = "6"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(70, 289)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(13, 13)
        Me.Label77.TabIndex = 50
        Me.Label77.Text = "4"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(70, 268)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(13, 13)
        Me.Label78.TabIndex = 49
        Me.Label78.Text = "5"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlStatusWord
        '
        Me.pnlStatusWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatusWord.Controls.Add(Me.Label49)
        Me.pnlStatusWord.Controls.Add(Me.Label48)
        Me.pnlStatusWord.Controls.Add(Me.Label47)
        Me.pnlStatusWord.Controls.Add(Me.Label42)
        Me.pnlStatusWord.Controls.Add(Me.Label41)
        Me.pnlStatusWord.Controls.Add(Me.Label33)
        Me.pnlStatusWord.Controls.Add(Me.Label34)
        Me.pnlStatusWord.Controls.Add(Me.Label35)
        Me.pnlStatusWord.Controls.Add(Me.Label36)
        Me.pnlStatusWord.Controls.Add(Me.Label37)
        Me.pnlStatusWord.Controls.Add(Me.Label38)
        Me.pnlStatusWord.Controls.Add(Me.Label39)
        Me.pnlStatusWord.Controls.Add(Me.Label40)
        Me.pnlStatusWord.Controls.Add(Me.Label32)
        Me.pnlStatusWord.Controls.Add(Me.Label31)
        Me.pnlStatusWord.Controls.Add(Me.Label30)
        Me.pnlStatusWord.Controls.Add(Me.Label29)
        Me.pnlStatusWord.Controls.Add(Me.Label20)
        Me.pnlStatusWord.Controls.Add(Me.Label16)
        Me.pnlStatusWord.Controls.Add(Me.Label15)
        Me.pnlStatusWord.Controls.Add(Me.Label14)
        Me.pnlStatusWord.Controls.Add(Me.Label13)
        Me.pnlStatusWord.Controls.Add(Me.Label12)
        Me.pnlStatusWord.Controls.Add(Me.Label11)
        Me.pnlStatusWord.Controls.Add(Me.Label10)
        Me.pnlStatusWord.Controls.Add(Me.Label9)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord15)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord0)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord1)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord8)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord2)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord14)
        Me.pnlStatusWord.Controls.Add(Me.Label73)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord3)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord9)
        Me.pnlStatusWord.Controls.Add(Me.Label74)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord4)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord13)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord10)
        Me.pnlStatusWord.Controls.Add(Me.Label75)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord12)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord5)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord11)
        Me.pnlStatusWord.Controls.Add(Me.Label76)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord6)
        Me.pnlStatusWord.Controls.Add(Me.Label80)
        Me.pnlStatusWord.Controls.Add(Me.lblLoopAWord7)
        Me.pnlStatusWord.Controls.Add(Me.Label79)
        Me.pnlStatusWord.Controls.Add(Me.Label77)
        Me.pnlStatusWord.Controls.Add(Me.Label78)
        Me.pnlStatusWord.Location = New System.Drawing.Point(0, 0)
        Me.pnlStatusWord.Name = "pnlStatusWord"
        Me.pnlStatusWord.Size = New System.Drawing.Size(263, 404)
        Me.pnlStatusWord.TabIndex = 869
        '
        'StatusWordAUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlStatusWord)
        Me.Name = "StatusWordAUC"
        Me.Size = New System.Drawing.Size(263, 404)
        Me.pnlStatusWord.ResumeLayout(False)
        Me.pnlStatusWord.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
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
    Friend WithEvents lblLoopAWord15 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord8 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord14 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAWord9 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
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
    Friend WithEvents pnlStatusWord As System.Windows.Forms.Panel

End Class
