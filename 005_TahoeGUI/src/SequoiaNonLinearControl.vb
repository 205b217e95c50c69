' Holds the designer-declared controls and private state of a Windows Forms window with parallel
' settings for a Loop A and a Loop B. The controls are declared Friend WithEvents, so event
' handlers can bind to them through Handles clauses. The rest of the state is plain integer fields
' that start at zero and a reference to a FatrMinFrequency form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaNonLinearControl
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Panels are declared Friend rather than Private, so any code in the same assembly can reach
    ''' them, not just this class.
    ''' </summary>
    Friend WithEvents PanelcboLoopADvidDecayPowerState As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopALoadline As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrh1Control As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrlMinTonTime As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrh2Control As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrlControlMethod As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrlMinCurrent As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrlMinOffTime As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrlMaxOnTime As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBAtrPhaseCount As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBATRH2OnTime As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBATRH2OffTime As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBLoadline As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBVoutOffset As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBFatrAdjustPid As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBFatrPhaseCount As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBFatrDisabledAutoPhasing As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBFatrDisabledAtrl As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBFatrDisabledAtrh As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBFatrSwitchIbal As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' The Loop A and Loop B slew-rate-boost input and label pairs mirror each other, so a change
    ''' to one loop's pair usually needs a matching change to the other.
    ''' </summary>
    Friend WithEvents nudLoopADvidSlewRateBoost As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopADvidSlewRateBoost As System.Windows.Forms.Label
    Friend WithEvents lblLoopBDvidSlewRateBoostUnits As System.Windows.Forms.Label
    Friend WithEvents nudLoopBDvidSlewRateBoost As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBDvidSlewRateBoost As System.Windows.Forms.Label
    Friend WithEvents lblLoopADvidSRBoostUnits As System.Windows.Forms.Label

    ''' <summary>
    ''' Both indexes start at zero until something assigns them.
    ''' </summary>
    Private FormGroupIndex As Int32
    Private FormDeviceIndex As Int32

    ''' <summary>
    ''' Each detector value is kept as two separate integers, a mantissa and an exponent, rather
    ''' than as one number, so the two fields of a pair should be read and written together.
    ''' </summary>
    Private LoopADectector1Mantissa As Int32
    Private LoopADectector1Exponent As Int32
    Private LoopADectector2Mantissa As Int32
    Private LoopADectector2Exponent As Int32
    Private LoopBDectector1Mantissa As Int32
    Private LoopBDectector1Exponent As Int32
    Private LoopBDectector2Mantissa As Int32
    Private LoopBDectector2Exponent As Int32
    ''' <summary>
    ''' These per-loop settings are Int32 rather than Boolean and start at zero.
    ''' </summary>
    Private LoopADisabledAtrh As Int32
    Private LoopADisabledAtrl As Int32
    Private LoopADisabledAutoPhasing As Int32
    Private LoopAAdjustPidSwitch As Int32
    Private LoopASwitchIbal As Int32
    Private LoopBDisabledAtrh As Int32
    Private LoopBDisabledAtrl As Int32
    Private LoopBDisabledAutoPhasing As Int32
    Private LoopBAdjustPidSwitch As Int32
    Private LoopBSwitchIbal As Int32

    ''' <summary>
    ''' Holds another form instance, which is Nothing until assigned, so uses need a null check or a
    ''' prior assignment.
    ''' </summary>
    Private frmDetectorFreq As FatrMinFrequency

End Class
