<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every field here is declared WithEvents, so any handler naming it in a Handles clause is
    ''' attached when a control is assigned to the field and detached when the field is reassigned
    ''' or set to Nothing. Replacing a control at run time therefore moves its handlers with it. A
    ''' NumericUpDown holds a Decimal Value that must lie between Minimum and Maximum, and assigning
    ''' a value outside that range throws ArgumentOutOfRangeException, so values taken from
    ''' elsewhere need clamping first.
    ''' </summary>
    Friend WithEvents nudIinEstimateGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIPOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents lblEstimateGain As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen, so code that indexes a list by it must handle
    ''' that case. SelectedIndexChanged is raised both for user picks and for assignments made in
    ''' code.
    ''' </summary>
    Friend WithEvents cboPinProtectionResponse As System.Windows.Forms.ComboBox
    Friend WithEvents lblIPPResponse As System.Windows.Forms.Label
    Friend WithEvents lblIPPThrUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' ValueChanged fires whenever Value changes, including when code sets it. Loading stored
    ''' values into this control can therefore run the same handlers as a user edit.
    ''' </summary>
    Friend WithEvents nudPinProtectionThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIPPThr As System.Windows.Forms.Label
    Friend WithEvents nudIinProtectionThr As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIinProtectionThrUnit As System.Windows.Forms.Label
    Friend WithEvents lblIinProtectionThr As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ErrorProvider keeps its own icon and message per control, so errors, warnings and the
    ''' write-button state can be set or cleared without touching each other.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A second ErrorProvider lets a warning icon sit on a control that may also carry an error
    ''' icon. Calling SetError with an empty string on either provider removes only that provider's
    ''' icon.
    ''' </summary>
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can change controls and
    ''' providers directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents nudVinFixed As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous one, so images created
    ''' at run time should be disposed when they are replaced.
    ''' </summary>
    Friend WithEvents picVinSenseType As System.Windows.Forms.PictureBox
    Friend WithEvents nudVinSenseR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVinSenseR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPiCalTime As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' An ErrorProvider set on a button shows its icon beside the button. The icon only marks state
    ''' and does not disable the button, whose Enabled has to be set separately.
    ''' </summary>
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A Button raises Click on the UI thread, so long work started from it blocks the form until
    ''' the handler returns.
    ''' </summary>
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' Any control placed on a Panel follows the panel's Visible and Enabled values. A single
    ''' change here can hide or lock every input the panel holds.
    ''' </summary>
    Friend WithEvents pnlIinOffset As System.Windows.Forms.Panel
    Friend WithEvents nudVinUVP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Visible on a TabPage does not remove its tab. The page leaves the TabControl only
    ''' when it is removed from the TabPages collection, and it must be inserted again at an index
    ''' to return.
    ''' </summary>
    Friend WithEvents tabVauxSense As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents grpVauxSettings As System.Windows.Forms.GroupBox
    Friend WithEvents cboVauxUVPResponse As System.Windows.Forms.ComboBox
    Friend WithEvents nudVauxUVP As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVauxUVPUnit As System.Windows.Forms.Label
    Friend WithEvents nudVauxOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVauxOnUnit As System.Windows.Forms.Label
    Friend WithEvents lblVauxUVPResponse As System.Windows.Forms.Label
    Friend WithEvents lblVauxUVP As System.Windows.Forms.Label
    Friend WithEvents lblVauxOn As System.Windows.Forms.Label
    Friend WithEvents grpVauxSenseNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Text of a TextBox is a string, so it has to be parsed before it is used as a number and
    ''' can be empty.
    ''' </summary>
    Friend WithEvents txtVauxSenseMax As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudVauxSenseR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVauxSenseR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVauxSenseGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVauxReadingOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVauxReadingOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents lblVauxC1Unit As System.Windows.Forms.Label
    Friend WithEvents lblVauxReadingOffset As System.Windows.Forms.Label
    Friend WithEvents txtVauxSenseC1 As System.Windows.Forms.TextBox
    Friend WithEvents lblVauxC1 As System.Windows.Forms.Label
    Friend WithEvents lblVauxR2Unit As System.Windows.Forms.Label
    Friend WithEvents lblVauxR2 As System.Windows.Forms.Label
    Friend WithEvents lblVauxR1Unit As System.Windows.Forms.Label
    Friend WithEvents lblVauxR1 As System.Windows.Forms.Label
    Friend WithEvents lblVauxSenseGain As System.Windows.Forms.Label
    Friend WithEvents cboVauxSource As System.Windows.Forms.ComboBox
    Friend WithEvents lblVauxSource As System.Windows.Forms.Label
    Friend WithEvents cboVauxEnabledFor As System.Windows.Forms.ComboBox
    Friend WithEvents lblVauxEnabled As System.Windows.Forms.Label
    Friend WithEvents tabVsys As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents grpVsys As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVsysSenseMax As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudVsysSenseR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVsysSenseR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVsysSenseGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtVsysC1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged is raised whether the box is toggled by the user or by code, so setting
    ''' Checked while loading values runs its handlers too.
    ''' </summary>
    Friend WithEvents chkCommonFootprint As System.Windows.Forms.CheckBox
    Friend WithEvents grpPwrin As System.Windows.Forms.GroupBox
    Friend WithEvents nudPinSenseGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PanelcboVinSource As System.Windows.Forms.Panel
    Friend WithEvents PanelcboVinSenseType As System.Windows.Forms.Panel
    Friend WithEvents PanelcboVinOVPResponse As System.Windows.Forms.Panel
    Friend WithEvents PanelcboVauxSource As System.Windows.Forms.Panel
    Friend WithEvents PanelcboVauxEnabledFor As System.Windows.Forms.Panel
    Friend WithEvents PanelcboVauxUVPResponse As System.Windows.Forms.Panel
    Friend WithEvents PanelcboPinProtectionResponse As System.Windows.Forms.Panel
    Friend WithEvents PanelcboIinSource As System.Windows.Forms.Panel
    Friend WithEvents PanelcboPiCalibration As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboPiCalTemperature As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCalibration As System.Windows.Forms.Button
    Friend WithEvents lblIinEqGainUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' Parsing this Text with Decimal or Double follows the current culture unless a culture is
    ''' passed. A decimal comma or point may therefore be read differently on another machine, and
    ''' TryParse avoids the exception Parse throws on empty or non-numeric text.
    ''' </summary>
    Friend WithEvents txtBoxIinEqGain As System.Windows.Forms.TextBox
    Friend WithEvents lblIinEqGain As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' DecimalPlaces only changes how the number is displayed. Value keeps its full Decimal
    ''' precision when set from code, and Increment sets the step used by the arrow buttons.
    ''' </summary>
    Friend WithEvents nudVinFullscale As System.Windows.Forms.NumericUpDown

#Region "Private Declares"
    ''' <summary>
    ''' This stays Nothing until a design tool form is created. A form shown with Show and then
    ''' closed is disposed, so test IsDisposed before showing this one again.
    ''' </summary>
    Private frmInputSenseDesignTool As SequoiaInputSenseDesignTool

#End Region

End Class
