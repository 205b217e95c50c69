<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBActualPinMax As System.Windows.Forms.TextBox
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBActualIccMax As System.Windows.Forms.TextBox
    Friend WithEvents Label202 As System.Windows.Forms.Label
    ''' <summary>
    ''' Loop B's PinMax is a TextBox, while loop A's is the NumericUpDown nudLoopAPinMax. It is read
    ''' and written through Text, not Value, so the two loops cannot share the same code path for
    ''' this field.
    ''' </summary>
    Friend WithEvents txtLoopBPinMax As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAManualVidUnitHex As System.Windows.Forms.Label
    Friend WithEvents txtLoopAManualVidHex As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAManualVidUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAManualVid As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAManualVid As System.Windows.Forms.Label
    Friend WithEvents lblLoopAVIDSetHex As System.Windows.Forms.Label
    Friend WithEvents txtLoopAVIDSetting31hHex As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAVidSet31hUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAVIDSetting31h As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAVIDSetting31h As System.Windows.Forms.Label
    Friend WithEvents lblLoopBManualVidUnitHex As System.Windows.Forms.Label
    Friend WithEvents txtLoopBManualVidHex As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBManualVidUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopBManualVid As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBManualVid As System.Windows.Forms.Label
    Friend WithEvents lblLoopBVIDSetHex As System.Windows.Forms.Label
    Friend WithEvents txtLoopBVIDSetting31hHex As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBVidSet31hUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopBVIDSetting31h As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBVIDSetting31h As System.Windows.Forms.Label
    Friend WithEvents pnlLoopATest As System.Windows.Forms.Panel
    Friend WithEvents cboLoopAI2CPowerState As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAI2CSRSlow As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAI2CVoutMax As System.Windows.Forms.ComboBox
    Friend WithEvents nudLoopAI2CVIDOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAI2CVoutMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAI2CVIDOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' Loop B's PinMax adder is a TextBox, while loop A's is the NumericUpDown nudLoopAPinMaxAdd.
    ''' No Minimum or Maximum applies to it, and its Text can fail to parse as a number.
    ''' </summary>
    Friend WithEvents txtLoopBPinMaxAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents cboInputPowerSensorSVIDAddressOpt2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboInputPowerSensorSVIDAddressOpt3 As System.Windows.Forms.ComboBox

#Region "Members"

    'A list of controls that always need to be updated in the GUI.
    'Especially that could be changed as a result of other registers.
    'Eg: PinMax changes automatically based on Slope and Offset values
    Private lstAlwaysUpdate As List(Of Control)

    'Dictionary containing the control name and associated register

    'Added to identify if form has loaded already or not (if does we can do step 2)

    'This variable tracks if I2C Write Function is enabled for each system. Can only be enabled by Manual Vid Set or by I2C Write Vid Register
    '*******This IsLoopAWriteFuncEnabledInSVIDEmulator is only updated when Write Button are pushed. It is not updated when Detect button is pushed. So there is no change when pushing detect button

#End Region

End Class
