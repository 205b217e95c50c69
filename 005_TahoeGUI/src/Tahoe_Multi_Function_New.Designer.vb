<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tahoe_Multi_Function_New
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tahoe_Multi_Function_New))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabPinSetting = New System.Windows.Forms.TabPage()
        Me.grpFAULT2 = New System.Windows.Forms.GroupBox()
        Me.grpBVRREADY = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.grpPINALERT = New System.Windows.Forms.GroupBox()
        Me.grpIMON = New System.Windows.Forms.GroupBox()
        Me.grpBVREN = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton16 = New System.Windows.Forms.RadioButton()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.grpFAULT1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton33 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.RadioButton29 = New System.Windows.Forms.RadioButton()
        Me.RadioButton30 = New System.Windows.Forms.RadioButton()
        Me.RadioButton31 = New System.Windows.Forms.RadioButton()
        Me.RadioButton32 = New System.Windows.Forms.RadioButton()
        Me.grpBVREN_Selection = New System.Windows.Forms.GroupBox()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.grpLPMOutputSelection = New System.Windows.Forms.GroupBox()
        Me.chkLPMLoopB = New System.Windows.Forms.CheckBox()
        Me.chkLPMLoopA = New System.Windows.Forms.CheckBox()
        Me.tabFaultSetting = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lstFault2SignalMapping = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkFault2LoopBSelected = New System.Windows.Forms.CheckBox()
        Me.chkFault2LoopASelected = New System.Windows.Forms.CheckBox()
        Me.cboFault2Persistence = New System.Windows.Forms.ComboBox()
        Me.txtFault2OutputPin = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lstFault1SignalMapping = New System.Windows.Forms.ListBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkFault1LoopBSelected = New System.Windows.Forms.CheckBox()
        Me.chkFault1LoopASelected = New System.Windows.Forms.CheckBox()
        Me.cboFault1Persistence = New System.Windows.Forms.ComboBox()
        Me.txtFault1OutputPin = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.RadioButton34 = New System.Windows.Forms.RadioButton()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabPinSetting.SuspendLayout()
        Me.grpBVRREADY.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpBVREN.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.grpFAULT1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.grpBVREN_Selection.SuspendLayout()
        Me.grpLPMOutputSelection.SuspendLayout()
        Me.tabFaultSetting.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabPinSetting)
        Me.tbcTopLevel.Controls.Add(Me.tabFaultSetting)
        Me.tbcTopLevel.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.tbcTopLevel.Location = New System.Drawing.Point(1, 0)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(1064, 524)
        Me.tbcTopLevel.TabIndex = 1
        '
        'tabPinSetting
        '
        Me.tabPinSetting.BackColor = System.Drawing.Color.Azure
        Me.tabPinSetting.Controls.Add(Me.grpFAULT2)
        Me.tabPinSetting.Controls.Add(Me.grpBVRREADY)
        Me.tabPinSetting.Controls.Add(Me.grpPINALERT)
        Me.tabPinSetting.Controls.Add(Me.grpIMON)
        Me.tabPinSetting.Controls.Add(Me.grpBVREN)
        Me.tabPinSetting.Controls.Add(Me.grpFAULT1)
        Me.tabPinSetting.Controls.Add(Me.grpBVREN_Selection)
        Me.tabPinSetting.Controls.Add(Me.grpLPMOutputSelection)
        Me.tabPinSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPinSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabPinSetting.Location = New System.Drawing.Point(4, 24)
        Me.tabPinSetting.Name = "tabPinSetting"
        Me.tabPinSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPinSetting.Size = New System.Drawing.Size(1056, 496)
        Me.tabPinSetting.TabIndex = 0
        Me.tabPinSetting.Text = "Pin Settings    "
        '
        'grpFAULT2
        '
        Me.grpFAULT2.BackColor = System.Drawing.Color.Azure
        Me.grpFAULT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFAULT2.ForeColor = System.Drawing.Color.Blue
        Me.grpFAULT2.Location = New System.Drawing.Point(353, 279)
        Me.grpFAULT2.Name = "grpFAULT2"
        Me.grpFAULT2.Size = New System.Drawing.Size(319, 105)
        Me.grpFAULT2.TabIndex = 3
        Me.grpFAULT2.TabStop = False
        Me.grpFAULT2.Text = "MP_FAULT2"
        '
        'grpBVRREADY
        '
        Me.grpBVRREADY.BackColor = System.Drawing.Color.Azure
        Me.grpBVRREADY.Controls.Add(Me.Label2)
        Me.grpBVRREADY.Controls.Add(Me.Label1)
        Me.grpBVRREADY.Controls.Add(Me.Panel2)
        Me.grpBVRREADY.Controls.Add(Me.Panel1)
        Me.grpBVRREADY.Controls.Add(Me.RadioButton6)
        Me.grpBVRREADY.Controls.Add(Me.RadioButton5)
        Me.grpBVRREADY.Controls.Add(Me.RadioButton4)
        Me.grpBVRREADY.Controls.Add(Me.RadioButton3)
        Me.grpBVRREADY.Controls.Add(Me.RadioButton1)
        Me.grpBVRREADY.Controls.Add(Me.RadioButton2)
        Me.grpBVRREADY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBVRREADY.ForeColor = System.Drawing.Color.Blue
        Me.grpBVRREADY.Location = New System.Drawing.Point(6, 6)
        Me.grpBVRREADY.Name = "grpBVRREADY"
        Me.grpBVRREADY.Size = New System.Drawing.Size(317, 143)
        Me.grpBVRREADY.TabIndex = 0
        Me.grpBVRREADY.TabStop = False
        Me.grpBVRREADY.Text = "MP_BVRREADY pin"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(15, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Output Driver"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Polarity"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.RadioButton8)
        Me.Panel2.Controls.Add(Me.RadioButton7)
        Me.Panel2.Location = New System.Drawing.Point(12, 93)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(89, 40)
        Me.Panel2.TabIndex = 7
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.ForeColor = System.Drawing.Color.Black
        Me.RadioButton8.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton8.TabIndex = 7
        Me.RadioButton8.Text = "CMOS"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.ForeColor = System.Drawing.Color.Black
        Me.RadioButton7.Location = New System.Drawing.Point(6, 2)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton7.TabIndex = 6
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Open drain"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RadioButton9)
        Me.Panel1.Controls.Add(Me.RadioButton10)
        Me.Panel1.Location = New System.Drawing.Point(12, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(89, 40)
        Me.Panel1.TabIndex = 6
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.ForeColor = System.Drawing.Color.Black
        Me.RadioButton9.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton9.TabIndex = 9
        Me.RadioButton9.Text = "Active low"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Checked = True
        Me.RadioButton10.ForeColor = System.Drawing.Color.Black
        Me.RadioButton10.Location = New System.Drawing.Point(6, 1)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(78, 17)
        Me.RadioButton10.TabIndex = 8
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Active high"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.ForeColor = System.Drawing.Color.Black
        Me.RadioButton6.Location = New System.Drawing.Point(120, 18)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Unused"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.ForeColor = System.Drawing.Color.Black
        Me.RadioButton5.Location = New System.Drawing.Point(120, 118)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(124, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "Gamer enable (Input)"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.ForeColor = System.Drawing.Color.Black
        Me.RadioButton4.Location = New System.Drawing.Point(120, 58)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(187, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "Low power mode indicator(Output)"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.ForeColor = System.Drawing.Color.Black
        Me.RadioButton3.Location = New System.Drawing.Point(120, 78)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(141, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "Fault 2 indicator (Output)"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.ForeColor = System.Drawing.Color.Black
        Me.RadioButton1.Location = New System.Drawing.Point(120, 98)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(147, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Loop B VR ready (Output)"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.ForeColor = System.Drawing.Color.Black
        Me.RadioButton2.Location = New System.Drawing.Point(120, 38)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(145, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Loop B VR enable (Input)"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'grpPINALERT
        '
        Me.grpPINALERT.BackColor = System.Drawing.Color.Azure
        Me.grpPINALERT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPINALERT.ForeColor = System.Drawing.Color.Blue
        Me.grpPINALERT.Location = New System.Drawing.Point(678, 117)
        Me.grpPINALERT.Name = "grpPINALERT"
        Me.grpPINALERT.Size = New System.Drawing.Size(325, 105)
        Me.grpPINALERT.TabIndex = 7
        Me.grpPINALERT.TabStop = False
        Me.grpPINALERT.Text = "MP_PINALERT#"
        '
        'grpIMON
        '
        Me.grpIMON.BackColor = System.Drawing.Color.Azure
        Me.grpIMON.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIMON.ForeColor = System.Drawing.Color.Blue
        Me.grpIMON.Location = New System.Drawing.Point(678, 6)
        Me.grpIMON.Name = "grpIMON"
        Me.grpIMON.Size = New System.Drawing.Size(325, 105)
        Me.grpIMON.TabIndex = 6
        Me.grpIMON.TabStop = False
        Me.grpIMON.Text = "MP_IMON"
        '
        'grpBVREN
        '
        Me.grpBVREN.BackColor = System.Drawing.Color.Azure
        Me.grpBVREN.Controls.Add(Me.RadioButton34)
        Me.grpBVREN.Controls.Add(Me.Label3)
        Me.grpBVREN.Controls.Add(Me.Label4)
        Me.grpBVREN.Controls.Add(Me.Panel3)
        Me.grpBVREN.Controls.Add(Me.Panel4)
        Me.grpBVREN.Controls.Add(Me.RadioButton15)
        Me.grpBVREN.Controls.Add(Me.RadioButton16)
        Me.grpBVREN.Controls.Add(Me.RadioButton17)
        Me.grpBVREN.Controls.Add(Me.RadioButton18)
        Me.grpBVREN.Controls.Add(Me.RadioButton19)
        Me.grpBVREN.Controls.Add(Me.RadioButton20)
        Me.grpBVREN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBVREN.ForeColor = System.Drawing.Color.Blue
        Me.grpBVREN.Location = New System.Drawing.Point(6, 160)
        Me.grpBVREN.Name = "grpBVREN"
        Me.grpBVREN.Size = New System.Drawing.Size(317, 168)
        Me.grpBVREN.TabIndex = 1
        Me.grpBVREN.TabStop = False
        Me.grpBVREN.Text = "MP_BVREN pin"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(17, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Output Driver"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(17, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Polarity"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.RadioButton11)
        Me.Panel3.Controls.Add(Me.RadioButton12)
        Me.Panel3.Location = New System.Drawing.Point(14, 94)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(87, 40)
        Me.Panel3.TabIndex = 17
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.ForeColor = System.Drawing.Color.Black
        Me.RadioButton11.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton11.TabIndex = 7
        Me.RadioButton11.Text = "CMOS"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Checked = True
        Me.RadioButton12.ForeColor = System.Drawing.Color.Black
        Me.RadioButton12.Location = New System.Drawing.Point(6, 2)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton12.TabIndex = 6
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "Open drain"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.RadioButton13)
        Me.Panel4.Controls.Add(Me.RadioButton14)
        Me.Panel4.Location = New System.Drawing.Point(14, 34)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(87, 40)
        Me.Panel4.TabIndex = 16
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.ForeColor = System.Drawing.Color.Black
        Me.RadioButton13.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton13.TabIndex = 9
        Me.RadioButton13.Text = "Active low"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Checked = True
        Me.RadioButton14.ForeColor = System.Drawing.Color.Black
        Me.RadioButton14.Location = New System.Drawing.Point(6, 1)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(78, 17)
        Me.RadioButton14.TabIndex = 8
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Active high"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Checked = True
        Me.RadioButton15.ForeColor = System.Drawing.Color.Black
        Me.RadioButton15.Location = New System.Drawing.Point(122, 19)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton15.TabIndex = 15
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "Unused"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.ForeColor = System.Drawing.Color.Black
        Me.RadioButton16.Location = New System.Drawing.Point(122, 99)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(158, 17)
        Me.RadioButton16.TabIndex = 14
        Me.RadioButton16.Text = "Pi  sense calibraton (Output)"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.ForeColor = System.Drawing.Color.Black
        Me.RadioButton17.Location = New System.Drawing.Point(122, 119)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(166, 17)
        Me.RadioButton17.TabIndex = 13
        Me.RadioButton17.Text = "Loop A DVID rise/fall (Output)"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.ForeColor = System.Drawing.Color.Black
        Me.RadioButton18.Location = New System.Drawing.Point(122, 59)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(141, 17)
        Me.RadioButton18.TabIndex = 12
        Me.RadioButton18.Text = "Fault 1 indicator (Output)"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.ForeColor = System.Drawing.Color.Black
        Me.RadioButton19.Location = New System.Drawing.Point(122, 39)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(145, 17)
        Me.RadioButton19.TabIndex = 11
        Me.RadioButton19.Text = "Loop B VR enable (Input)"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.ForeColor = System.Drawing.Color.Black
        Me.RadioButton20.Location = New System.Drawing.Point(122, 79)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(147, 17)
        Me.RadioButton20.TabIndex = 10
        Me.RadioButton20.Text = "Loop B VR ready (Output)"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'grpFAULT1
        '
        Me.grpFAULT1.BackColor = System.Drawing.Color.Azure
        Me.grpFAULT1.Controls.Add(Me.RadioButton33)
        Me.grpFAULT1.Controls.Add(Me.Label5)
        Me.grpFAULT1.Controls.Add(Me.Label6)
        Me.grpFAULT1.Controls.Add(Me.Panel5)
        Me.grpFAULT1.Controls.Add(Me.Panel6)
        Me.grpFAULT1.Controls.Add(Me.RadioButton27)
        Me.grpFAULT1.Controls.Add(Me.RadioButton28)
        Me.grpFAULT1.Controls.Add(Me.RadioButton29)
        Me.grpFAULT1.Controls.Add(Me.RadioButton30)
        Me.grpFAULT1.Controls.Add(Me.RadioButton31)
        Me.grpFAULT1.Controls.Add(Me.RadioButton32)
        Me.grpFAULT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFAULT1.ForeColor = System.Drawing.Color.Blue
        Me.grpFAULT1.Location = New System.Drawing.Point(342, 6)
        Me.grpFAULT1.Name = "grpFAULT1"
        Me.grpFAULT1.Size = New System.Drawing.Size(319, 247)
        Me.grpFAULT1.TabIndex = 4
        Me.grpFAULT1.TabStop = False
        Me.grpFAULT1.Text = "MP_FAULT1"
        '
        'RadioButton33
        '
        Me.RadioButton33.AutoSize = True
        Me.RadioButton33.ForeColor = System.Drawing.Color.Black
        Me.RadioButton33.Location = New System.Drawing.Point(119, 141)
        Me.RadioButton33.Name = "RadioButton33"
        Me.RadioButton33.Size = New System.Drawing.Size(158, 17)
        Me.RadioButton33.TabIndex = 30
        Me.RadioButton33.Text = "Pi  sense calibraton (Output)"
        Me.RadioButton33.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(14, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Output Driver"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Polarity"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.RadioButton23)
        Me.Panel5.Controls.Add(Me.RadioButton24)
        Me.Panel5.Location = New System.Drawing.Point(11, 93)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(87, 40)
        Me.Panel5.TabIndex = 27
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.ForeColor = System.Drawing.Color.Black
        Me.RadioButton23.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton23.TabIndex = 7
        Me.RadioButton23.Text = "CMOS"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Checked = True
        Me.RadioButton24.ForeColor = System.Drawing.Color.Black
        Me.RadioButton24.Location = New System.Drawing.Point(6, 2)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton24.TabIndex = 6
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "Open drain"
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.RadioButton25)
        Me.Panel6.Controls.Add(Me.RadioButton26)
        Me.Panel6.Location = New System.Drawing.Point(11, 33)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(87, 40)
        Me.Panel6.TabIndex = 26
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.ForeColor = System.Drawing.Color.Black
        Me.RadioButton25.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton25.TabIndex = 9
        Me.RadioButton25.Text = "Active low"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Checked = True
        Me.RadioButton26.ForeColor = System.Drawing.Color.Black
        Me.RadioButton26.Location = New System.Drawing.Point(6, 1)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(78, 17)
        Me.RadioButton26.TabIndex = 8
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "Active high"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Checked = True
        Me.RadioButton27.ForeColor = System.Drawing.Color.Black
        Me.RadioButton27.Location = New System.Drawing.Point(119, 18)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton27.TabIndex = 25
        Me.RadioButton27.TabStop = True
        Me.RadioButton27.Text = "Unused"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.ForeColor = System.Drawing.Color.Black
        Me.RadioButton28.Location = New System.Drawing.Point(119, 98)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(104, 17)
        Me.RadioButton28.TabIndex = 24
        Me.RadioButton28.Text = "TMUXB (Output)"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'RadioButton29
        '
        Me.RadioButton29.AutoSize = True
        Me.RadioButton29.ForeColor = System.Drawing.Color.Black
        Me.RadioButton29.Location = New System.Drawing.Point(119, 118)
        Me.RadioButton29.Name = "RadioButton29"
        Me.RadioButton29.Size = New System.Drawing.Size(166, 17)
        Me.RadioButton29.TabIndex = 23
        Me.RadioButton29.Text = "Loop A DVID rise/fall (Output)"
        Me.RadioButton29.UseVisualStyleBackColor = True
        '
        'RadioButton30
        '
        Me.RadioButton30.AutoSize = True
        Me.RadioButton30.ForeColor = System.Drawing.Color.Black
        Me.RadioButton30.Location = New System.Drawing.Point(119, 58)
        Me.RadioButton30.Name = "RadioButton30"
        Me.RadioButton30.Size = New System.Drawing.Size(141, 17)
        Me.RadioButton30.TabIndex = 22
        Me.RadioButton30.Text = "Fault 1 indicator (Output)"
        Me.RadioButton30.UseVisualStyleBackColor = True
        '
        'RadioButton31
        '
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.ForeColor = System.Drawing.Color.Black
        Me.RadioButton31.Location = New System.Drawing.Point(119, 38)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(145, 17)
        Me.RadioButton31.TabIndex = 21
        Me.RadioButton31.Text = "Loop B VR enable (Input)"
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.ForeColor = System.Drawing.Color.Black
        Me.RadioButton32.Location = New System.Drawing.Point(119, 78)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(147, 17)
        Me.RadioButton32.TabIndex = 20
        Me.RadioButton32.Text = "Loop B VR ready (Output)"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'grpBVREN_Selection
        '
        Me.grpBVREN_Selection.BackColor = System.Drawing.Color.Azure
        Me.grpBVREN_Selection.Controls.Add(Me.RadioButton21)
        Me.grpBVREN_Selection.Controls.Add(Me.RadioButton22)
        Me.grpBVREN_Selection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBVREN_Selection.ForeColor = System.Drawing.Color.Blue
        Me.grpBVREN_Selection.Location = New System.Drawing.Point(678, 236)
        Me.grpBVREN_Selection.Name = "grpBVREN_Selection"
        Me.grpBVREN_Selection.Size = New System.Drawing.Size(220, 74)
        Me.grpBVREN_Selection.TabIndex = 2
        Me.grpBVREN_Selection.TabStop = False
        Me.grpBVREN_Selection.Text = "VR_EN pin"
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Checked = True
        Me.RadioButton21.ForeColor = System.Drawing.Color.Black
        Me.RadioButton21.Location = New System.Drawing.Point(18, 19)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(202, 17)
        Me.RadioButton21.TabIndex = 7
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "Enable both loop A and loop B (Input)"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.ForeColor = System.Drawing.Color.Black
        Me.RadioButton22.Location = New System.Drawing.Point(18, 39)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(146, 17)
        Me.RadioButton22.TabIndex = 6
        Me.RadioButton22.Text = "Enable loop A only (Input)"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'grpLPMOutputSelection
        '
        Me.grpLPMOutputSelection.BackColor = System.Drawing.Color.Azure
        Me.grpLPMOutputSelection.Controls.Add(Me.chkLPMLoopB)
        Me.grpLPMOutputSelection.Controls.Add(Me.chkLPMLoopA)
        Me.grpLPMOutputSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLPMOutputSelection.ForeColor = System.Drawing.Color.Blue
        Me.grpLPMOutputSelection.Location = New System.Drawing.Point(353, 390)
        Me.grpLPMOutputSelection.Name = "grpLPMOutputSelection"
        Me.grpLPMOutputSelection.Size = New System.Drawing.Size(150, 66)
        Me.grpLPMOutputSelection.TabIndex = 5
        Me.grpLPMOutputSelection.TabStop = False
        Me.grpLPMOutputSelection.Text = "Low power mode indicator"
        '
        'chkLPMLoopB
        '
        Me.chkLPMLoopB.AutoSize = True
        Me.chkLPMLoopB.ForeColor = System.Drawing.Color.Black
        Me.chkLPMLoopB.Location = New System.Drawing.Point(19, 39)
        Me.chkLPMLoopB.Name = "chkLPMLoopB"
        Me.chkLPMLoopB.Size = New System.Drawing.Size(105, 17)
        Me.chkLPMLoopB.TabIndex = 1
        Me.chkLPMLoopB.Text = "Loop B Selected"
        Me.chkLPMLoopB.UseVisualStyleBackColor = True
        '
        'chkLPMLoopA
        '
        Me.chkLPMLoopA.AutoSize = True
        Me.chkLPMLoopA.ForeColor = System.Drawing.Color.Black
        Me.chkLPMLoopA.Location = New System.Drawing.Point(19, 19)
        Me.chkLPMLoopA.Name = "chkLPMLoopA"
        Me.chkLPMLoopA.Size = New System.Drawing.Size(105, 17)
        Me.chkLPMLoopA.TabIndex = 0
        Me.chkLPMLoopA.Text = "Loop A Selected"
        Me.chkLPMLoopA.UseVisualStyleBackColor = True
        '
        'tabFaultSetting
        '
        Me.tabFaultSetting.BackColor = System.Drawing.Color.Azure
        Me.tabFaultSetting.Controls.Add(Me.GroupBox9)
        Me.tabFaultSetting.Controls.Add(Me.GroupBox6)
        Me.tabFaultSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabFaultSetting.Location = New System.Drawing.Point(4, 24)
        Me.tabFaultSetting.Name = "tabFaultSetting"
        Me.tabFaultSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFaultSetting.Size = New System.Drawing.Size(1056, 496)
        Me.tabFaultSetting.TabIndex = 1
        Me.tabFaultSetting.Text = "Fault Signal    "
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Azure
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.lstFault2SignalMapping)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.chkFault2LoopBSelected)
        Me.GroupBox9.Controls.Add(Me.chkFault2LoopASelected)
        Me.GroupBox9.Controls.Add(Me.cboFault2Persistence)
        Me.GroupBox9.Controls.Add(Me.txtFault2OutputPin)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox9.Location = New System.Drawing.Point(531, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(519, 305)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Fault2 Signal"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(313, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 15)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Signal Mapping"
        '
        'lstFault2SignalMapping
        '
        Me.lstFault2SignalMapping.FormattingEnabled = True
        Me.lstFault2SignalMapping.ItemHeight = 15
        Me.lstFault2SignalMapping.Items.AddRange(New Object() {"CRC Fault", "Vin UVP", "Vin OVP", "Vdd UVP", "VR_HOT", "Avg OC Warning", "Avg OCP Fault", "Inst. OCP Fault", "Input OC Warning", "P2CL Fault", "OOVP Fault", "OUVP Fault", "Ext Temp Shutdown", "High Side Short Fault", "PS2/PS3", "SMB_Alert#", "PFM Active", "PFM/PWM Hi-Z", "Phase Fault", "Current Balance Warning", "Input Power Fault", "Driver Fault"})
        Me.lstFault2SignalMapping.Location = New System.Drawing.Point(248, 35)
        Me.lstFault2SignalMapping.Name = "lstFault2SignalMapping"
        Me.lstFault2SignalMapping.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFault2SignalMapping.Size = New System.Drawing.Size(222, 259)
        Me.lstFault2SignalMapping.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(69, 240)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 15)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Persistence"
        '
        'chkFault2LoopBSelected
        '
        Me.chkFault2LoopBSelected.AutoSize = True
        Me.chkFault2LoopBSelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault2LoopBSelected.Location = New System.Drawing.Point(49, 185)
        Me.chkFault2LoopBSelected.Name = "chkFault2LoopBSelected"
        Me.chkFault2LoopBSelected.Size = New System.Drawing.Size(116, 19)
        Me.chkFault2LoopBSelected.TabIndex = 2
        Me.chkFault2LoopBSelected.Text = "Loop B Selected"
        Me.chkFault2LoopBSelected.UseVisualStyleBackColor = True
        '
        'chkFault2LoopASelected
        '
        Me.chkFault2LoopASelected.AutoSize = True
        Me.chkFault2LoopASelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault2LoopASelected.Location = New System.Drawing.Point(49, 160)
        Me.chkFault2LoopASelected.Name = "chkFault2LoopASelected"
        Me.chkFault2LoopASelected.Size = New System.Drawing.Size(115, 19)
        Me.chkFault2LoopASelected.TabIndex = 1
        Me.chkFault2LoopASelected.Text = "Loop A Selected"
        Me.chkFault2LoopASelected.UseVisualStyleBackColor = True
        '
        'cboFault2Persistence
        '
        Me.cboFault2Persistence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault2Persistence.FormattingEnabled = True
        Me.cboFault2Persistence.Items.AddRange(New Object() {"Latch", "Hiccup"})
        Me.cboFault2Persistence.Location = New System.Drawing.Point(6, 260)
        Me.cboFault2Persistence.Name = "cboFault2Persistence"
        Me.cboFault2Persistence.Size = New System.Drawing.Size(193, 23)
        Me.cboFault2Persistence.TabIndex = 3
        '
        'txtFault2OutputPin
        '
        Me.txtFault2OutputPin.Location = New System.Drawing.Point(6, 54)
        Me.txtFault2OutputPin.Multiline = True
        Me.txtFault2OutputPin.Name = "txtFault2OutputPin"
        Me.txtFault2OutputPin.ReadOnly = True
        Me.txtFault2OutputPin.Size = New System.Drawing.Size(193, 78)
        Me.txtFault2OutputPin.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(69, 33)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 15)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "Output Pin"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Azure
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.lstFault1SignalMapping)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.chkFault1LoopBSelected)
        Me.GroupBox6.Controls.Add(Me.chkFault1LoopASelected)
        Me.GroupBox6.Controls.Add(Me.cboFault1Persistence)
        Me.GroupBox6.Controls.Add(Me.txtFault1OutputPin)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(519, 305)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Fault1 Signal"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(313, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(94, 15)
        Me.Label24.TabIndex = 26
        Me.Label24.Text = "Signal Mapping"
        '
        'lstFault1SignalMapping
        '
        Me.lstFault1SignalMapping.FormattingEnabled = True
        Me.lstFault1SignalMapping.ItemHeight = 15
        Me.lstFault1SignalMapping.Items.AddRange(New Object() {"CRC Fault", "Vin UVP", "Vin OVP", "Vdd UVP", "VR_HOT", "Avg OC Warning", "Avg OCP Fault", "Inst. OCP Fault", "Input OC Warning", "P2CL Fault", "OOVP Fault", "OUVP Fault", "Ext Temp Shutdown", "High Side Short Fault", "PS2/PS3", "SMB_Alert#", "PFM Active", "PFM/PWM Hi-Z", "Phase Fault", "Current Balance Warning", "Input Power Fault", "Driver Fault"})
        Me.lstFault1SignalMapping.Location = New System.Drawing.Point(248, 35)
        Me.lstFault1SignalMapping.Name = "lstFault1SignalMapping"
        Me.lstFault1SignalMapping.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFault1SignalMapping.Size = New System.Drawing.Size(222, 259)
        Me.lstFault1SignalMapping.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(69, 230)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 15)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Persistence"
        '
        'chkFault1LoopBSelected
        '
        Me.chkFault1LoopBSelected.AutoSize = True
        Me.chkFault1LoopBSelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault1LoopBSelected.Location = New System.Drawing.Point(49, 185)
        Me.chkFault1LoopBSelected.Name = "chkFault1LoopBSelected"
        Me.chkFault1LoopBSelected.Size = New System.Drawing.Size(116, 19)
        Me.chkFault1LoopBSelected.TabIndex = 2
        Me.chkFault1LoopBSelected.Text = "Loop B Selected"
        Me.chkFault1LoopBSelected.UseVisualStyleBackColor = True
        '
        'chkFault1LoopASelected
        '
        Me.chkFault1LoopASelected.AutoSize = True
        Me.chkFault1LoopASelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault1LoopASelected.Location = New System.Drawing.Point(49, 160)
        Me.chkFault1LoopASelected.Name = "chkFault1LoopASelected"
        Me.chkFault1LoopASelected.Size = New System.Drawing.Size(115, 19)
        Me.chkFault1LoopASelected.TabIndex = 1
        Me.chkFault1LoopASelected.Text = "Loop A Selected"
        Me.chkFault1LoopASelected.UseVisualStyleBackColor = True
        '
        'cboFault1Persistence
        '
        Me.cboFault1Persistence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault1Persistence.FormattingEnabled = True
        Me.cboFault1Persistence.Items.AddRange(New Object() {"Latch", "Hiccup"})
        Me.cboFault1Persistence.Location = New System.Drawing.Point(6, 250)
        Me.cboFault1Persistence.Name = "cboFault1Persistence"
        Me.cboFault1Persistence.Size = New System.Drawing.Size(193, 23)
        Me.cboFault1Persistence.TabIndex = 3
        '
        'txtFault1OutputPin
        '
        Me.txtFault1OutputPin.Location = New System.Drawing.Point(6, 54)
        Me.txtFault1OutputPin.Multiline = True
        Me.txtFault1OutputPin.Name = "txtFault1OutputPin"
        Me.txtFault1OutputPin.ReadOnly = True
        Me.txtFault1OutputPin.Size = New System.Drawing.Size(193, 78)
        Me.txtFault1OutputPin.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(69, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 15)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Output Pin"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'RadioButton34
        '
        Me.RadioButton34.AutoSize = True
        Me.RadioButton34.ForeColor = System.Drawing.Color.Black
        Me.RadioButton34.Location = New System.Drawing.Point(122, 142)
        Me.RadioButton34.Name = "RadioButton34"
        Me.RadioButton34.Size = New System.Drawing.Size(134, 17)
        Me.RadioButton34.TabIndex = 20
        Me.RadioButton34.Text = "Phase doubler (Output)"
        Me.RadioButton34.UseVisualStyleBackColor = True
        '
        'Tahoe_Multi_Function_New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1078, 620)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Name = "Tahoe_Multi_Function_New"
        Me.Text = "Tahoe_Multi_Function_New"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabPinSetting.ResumeLayout(False)
        Me.grpBVRREADY.ResumeLayout(False)
        Me.grpBVRREADY.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpBVREN.ResumeLayout(False)
        Me.grpBVREN.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.grpFAULT1.ResumeLayout(False)
        Me.grpFAULT1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.grpBVREN_Selection.ResumeLayout(False)
        Me.grpBVREN_Selection.PerformLayout()
        Me.grpLPMOutputSelection.ResumeLayout(False)
        Me.grpLPMOutputSelection.PerformLayout()
        Me.tabFaultSetting.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabPinSetting As System.Windows.Forms.TabPage
    Friend WithEvents grpBVRREADY As System.Windows.Forms.GroupBox
    Friend WithEvents grpPINALERT As System.Windows.Forms.GroupBox
    Friend WithEvents grpIMON As System.Windows.Forms.GroupBox
    Friend WithEvents grpBVREN As System.Windows.Forms.GroupBox
    Friend WithEvents grpFAULT1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpBVREN_Selection As System.Windows.Forms.GroupBox
    Friend WithEvents grpFAULT2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLPMOutputSelection As System.Windows.Forms.GroupBox
    Friend WithEvents chkLPMLoopB As System.Windows.Forms.CheckBox
    Friend WithEvents chkLPMLoopA As System.Windows.Forms.CheckBox
    Friend WithEvents tabFaultSetting As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lstFault2SignalMapping As System.Windows.Forms.ListBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkFault2LoopBSelected As System.Windows.Forms.CheckBox
    Friend WithEvents chkFault2LoopASelected As System.Windows.Forms.CheckBox
    Friend WithEvents cboFault2Persistence As System.Windows.Forms.ComboBox
    Friend WithEvents txtFault2OutputPin As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lstFault1SignalMapping As System.Windows.Forms.ListBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkFault1LoopBSelected As System.Windows.Forms.CheckBox
    Friend WithEvents chkFault1LoopASelected As System.Windows.Forms.CheckBox
    Friend WithEvents cboFault1Persistence As System.Windows.Forms.ComboBox
    Friend WithEvents txtFault1OutputPin As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton33 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton29 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton30 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton31 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton32 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton34 As System.Windows.Forms.RadioButton
End Class
