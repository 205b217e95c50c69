' Declares one half of a partial Windows Forms form for nonlinear control settings on two loops, A
' and B: control references plus private state fields that any other part of the class can share.
' Every control field is declared WithEvents, so a method with a Handles clause on one of them is
' connected to its events when the field is assigned. The value fields fall into groups: error and
' load flags, form and selected device and group indexes, mantissa and exponent pairs for two
' detectors per loop, and per-loop disable and switch values. A reference to a second form, of
' type FatrMinFrequency, is also held here.
Imports System.Numerics
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeNonLinearControl
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields can be reached from anywhere in the same assembly, and reassigning
    ''' one moves its Handles-clause event connections to the new control.
    ''' </summary>
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents chkLoopBDvidAdvancedSettings As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoopBDefaultDvidSetting As System.Windows.Forms.Button
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBDvidSRSlow As System.Windows.Forms.TextBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBDvidSRFast As System.Windows.Forms.TextBox
    Friend WithEvents Label138 As System.Windows.Forms.Label
    ''' <summary>
    ''' The field is typed as a TabPage, whatever its prefix suggests.
    ''' </summary>
    Friend WithEvents tbcLoopBNonLinear As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox52 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBNonLinearFeedForwardKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents GroupBox53 As System.Windows.Forms.GroupBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBNonLinearNegativeVerror As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBNonLinearPositiveVerror As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox54 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLoopBNonLinearNegativeVerrorKiSteadyState As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBNonLinearPositiveVerrorKiSteadyState As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox55 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBNlNegVerrKiDelta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBNlPosVerrKiDelta As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox56 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLoopBNonLinearNegativeVerrorKiActual As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBNonLinearPositiveVerrorKiActual As System.Windows.Forms.TextBox
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    ''' <summary>
    ''' These ten panels are declared with the base Panel type only, so nothing here sets their
    ''' content.
    ''' </summary>
    Friend WithEvents pnlLoopBUnderShootGain As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBUndershootTracker As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBOvershootGain As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBOvershootTracker As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAUndershootTracker As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAUndershootGain As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAOvershootGain As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAOvershootTracker As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBAtrlMinMax As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopAAtrlMinMax As System.Windows.Forms.Panel
    Friend WithEvents txtLoopBDvidDecayPowerState As System.Windows.Forms.TextBox
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label149 As System.Windows.Forms.Label
    ''' <summary>
    ''' There are four minimum-frequency inputs, two detectors for each loop, and they match the
    ''' mantissa and exponent field pairs declared further down.
    ''' </summary>
    Friend WithEvents nudLoopBFatrDetector2MinFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBFatrDetector1MinFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAFatrDetector2MinFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAFatrDetector1MinFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region "Declarations"

    'Dictionary containers
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''' <summary>
    ''' Fields declared with Dim at class level are Private. A Boolean starts as False until some
    ''' code sets it.
    ''' </summary>
    Dim ErrorDetected As Boolean

    ''' <summary>
    ''' Starts False when the form is created, so it reads False until some code sets it.
    ''' </summary>
    Dim FormLoaded As Boolean

    ''' <summary>
    ''' Integer fields start at 0, so an index reads 0 until it is assigned.
    ''' </summary>
    Dim FormGroupIndex As Integer
    Dim FormDeviceIndex As Integer

    Dim SelectedDeviceIndex As Integer
    Dim SelectedGroupIndex As Integer

    ''' <summary>
    ''' Each detector's value is kept as two separate integers, a mantissa and an exponent. These
    ''' four pairs cover detectors 1 and 2 on both loops.
    ''' </summary>
    Dim LoopADectector1Mantissa As Integer
    Dim LoopADectector1Exponent As Integer

    Dim LoopADectector2Mantissa As Integer
    Dim LoopADectector2Exponent As Integer

    Dim LoopBDectector1Mantissa As Integer
    Dim LoopBDectector1Exponent As Integer

    Dim LoopBDectector2Mantissa As Integer
    Dim LoopBDectector2Exponent As Integer

    ''' <summary>
    ''' These disable and switch values are stored as Integer rather than Boolean, and each one
    ''' starts at 0.
    ''' </summary>
    Dim LoopADisabledAtrh As Integer
    Dim LoopADisabledAtrl As Integer
    Dim LoopADisabledAutoPhasing As Integer

    Dim LoopAAdjustPidSwitch As Integer
    Dim LoopASwitchIbal As Integer

    Dim LoopBDisabledAtrh As Integer
    Dim LoopBDisabledAtrl As Integer
    Dim LoopBDisabledAutoPhasing As Integer

    Dim LoopBAdjustPidSwitch As Integer
    Dim LoopBSwitchIbal As Integer
#End Region

    ''' <summary>
    ''' The field holds Nothing until a FatrMinFrequency instance is assigned to it.
    ''' </summary>
    Dim frmDetectorFreq As FatrMinFrequency

End Class
