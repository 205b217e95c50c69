Partial Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents grpBVRREADY As System.Windows.Forms.GroupBox
    Friend WithEvents cboBVRREADYDrive As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBVRREADYPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboBVRREADYFunction As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAMaxDutyCycle As System.Windows.Forms.Label
    Friend WithEvents grpBVREN As System.Windows.Forms.GroupBox
    Friend WithEvents cboBVRENDrive As System.Windows.Forms.ComboBox
    Friend WithEvents cboBVRENPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents cboBVRENFunction As System.Windows.Forms.ComboBox
    Friend WithEvents grpBVREN_Selection As System.Windows.Forms.GroupBox
    Friend WithEvents cboVRENSelectionLoopB As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboVRENSelectionLoopA As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpLPMOutputSelection As System.Windows.Forms.GroupBox
    Friend WithEvents chkLPMLoopB As System.Windows.Forms.CheckBox
    Friend WithEvents chkLPMLoopA As System.Windows.Forms.CheckBox
    Friend WithEvents grpFAULT1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFAULT1Drive As System.Windows.Forms.ComboBox
    Friend WithEvents cboFAULT1Polarity As System.Windows.Forms.ComboBox
    Friend WithEvents cboFAULT1Function As System.Windows.Forms.ComboBox
    Friend WithEvents grpFAULT2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFAULT2Drive As System.Windows.Forms.ComboBox
    Friend WithEvents cboFAULT2Polarity As System.Windows.Forms.ComboBox
    Friend WithEvents cboFAULT2Function As System.Windows.Forms.ComboBox
    Friend WithEvents grpIMON As System.Windows.Forms.GroupBox
    Friend WithEvents cboIMONDrive As System.Windows.Forms.ComboBox
    Friend WithEvents cboIMONPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents cboIMONFunction As System.Windows.Forms.ComboBox
    Friend WithEvents grpPINALERT As System.Windows.Forms.GroupBox
    Friend WithEvents cboPINALERTDrive As System.Windows.Forms.ComboBox
    Friend WithEvents cboPINALERTPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents cboPINALERTFunction As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabPinSetting As System.Windows.Forms.TabPage
    Friend WithEvents tabFaultSetting As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label

End Class
