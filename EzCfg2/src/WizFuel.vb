' Declares a wizard panel's controls, private state and fixed limits, and handles its construction
' and teardown. Construction runs the base constructor, then InitializeComponent, then sets a size
' on each TELVERIA_UpDownCtl field. Because the sizing comes last, it follows whatever
' InitializeComponent set for those controls. Dispose releases the components container only on an
' explicit dispose, and always passes on to the base panel. The private region holds four Boolean
' flags, two scaling factors of 10, bit masks that split one byte into a left pair of bits (7 and
' 6) and a right pair (5 and 4), and minimum and maximum limits for ohms, frequency and volts.
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Threading
Imports System.ComponentModel
Imports WizardPanel
Imports LgaugeLib
Imports EzCfg2.Utils

''' <summary>
''' WizardPanel for configuring Fuel Info
''' </summary>
Partial Public Class WizFuel
    Inherits WizardPanel.WizardPanel

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Construction order matters: base panel first, then the designer layout, then the size
    ''' overrides that need the controls InitializeComponent creates.
    ''' </summary>
    Public Sub New()
        ' MyBase.New() must be the first statement of a VB constructor. The field initializers in
        ' Private Data, such as LoadingForm = True, run right after it, so they are already set
        ' while InitializeComponent executes.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Every up/down control gets 50 by 20 except BalAlarm. These calls come after
        ' InitializeComponent, so a size entered in the designer for these controls is followed by
        ' this SetSize call.
        NumPts.SetSize(50, 20)
        LGal1.SetSize(50, 20)
        LGal2.SetSize(50, 20)
        LGal3.SetSize(50, 20)
        LGal4.SetSize(50, 20)
        LGal5.SetSize(50, 20)
        LRdg1.SetSize(50, 20)
        LRdg2.SetSize(50, 20)
        LRdg3.SetSize(50, 20)
        LRdg4.SetSize(50, 20)
        LRdg5.SetSize(50, 20)
        RGal1.SetSize(50, 20)
        RGal2.SetSize(50, 20)
        RGal3.SetSize(50, 20)
        RGal4.SetSize(50, 20)
        RGal5.SetSize(50, 20)
        RRdg1.SetSize(50, 20)
        RRdg2.SetSize(50, 20)
        RRdg3.SetSize(50, 20)
        RRdg4.SetSize(50, 20)
        RRdg5.SetSize(50, 20)
        MainSize.SetSize(50, 20)
        AuxSize.SetSize(50, 20)
        LTankSize.SetSize(50, 20)
        RTankSize.SetSize(50, 20)
        ' BalAlarm is the single exception, 40 wide instead of 50.
        BalAlarm.SetSize(40, 20)
        LVLAlarm.SetSize(50, 20)
        KF1.SetSize(50, 20)
        KF2.SetSize(50, 20)

    End Sub

    'WizFuel overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, no managed objects are touched here. The components container
        ' is released only on an explicit Dispose and only if it was ever created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs for both values of disposing, so the base WizardPanel always gets to do its
        ' own cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses. Replacing one of
    ''' these fields rebinds those handlers to the new control.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents gbRight As System.Windows.Forms.GroupBox
    Friend WithEvents gbLeft As System.Windows.Forms.GroupBox
    Friend WithEvents cbLTank As System.Windows.Forms.CheckBox
    Friend WithEvents cbRTank As System.Windows.Forms.CheckBox
    Friend WithEvents lblRGal As System.Windows.Forms.Label
    Friend WithEvents lblLGal As System.Windows.Forms.Label
    Friend WithEvents KF1 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents KF2 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents AuxSize As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LGal1 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LRdg1 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LRdg2 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LGal2 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LRdg3 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LGal3 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LRdg4 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LGal4 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LRdg5 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents LGal5 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RRdg5 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RRdg4 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RRdg3 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboRLowSw As System.Windows.Forms.ComboBox
    Friend WithEvents cboLLowSw As System.Windows.Forms.ComboBox
    Friend WithEvents lblFuelSwitches As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblRL As System.Windows.Forms.Label
    Friend WithEvents lblLL As System.Windows.Forms.Label
    Friend WithEvents btnRightToLeft As System.Windows.Forms.Button
    Friend WithEvents btnLeftToRight As System.Windows.Forms.Button
    Friend WithEvents NumPts As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents lblBalAlarmPct As System.Windows.Forms.Label
    Friend WithEvents cbForwardTank As System.Windows.Forms.CheckBox
    Friend WithEvents cbAftTank As System.Windows.Forms.CheckBox
    Friend WithEvents btnAutoCal As System.Windows.Forms.Button
    Friend WithEvents gbFuelLevel As System.Windows.Forms.GroupBox
    Friend WithEvents btnEndAutoCal As System.Windows.Forms.Button
    Friend WithEvents lblRRdg As System.Windows.Forms.Label
    Friend WithEvents cbAlarms As System.Windows.Forms.GroupBox
    Friend WithEvents lblLRdg As System.Windows.Forms.Label
    Friend WithEvents Panel950 As System.Windows.Forms.Panel
    Friend WithEvents cbTankAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents LVLAlarm As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cbBalAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents BalAlarm As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents lblBalAlarm As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboSensorType As System.Windows.Forms.ComboBox
    Friend WithEvents cboUnits As System.Windows.Forms.ComboBox
    Friend WithEvents MainSize As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents ReadLvl1 As System.Windows.Forms.Button
    Friend WithEvents ReadLvl3 As System.Windows.Forms.Button
    Friend WithEvents ReadLvl4 As System.Windows.Forms.Button
    Friend WithEvents ReadLvl2 As System.Windows.Forms.Button
    Friend WithEvents ReadLvl5 As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Lvl2 As System.Windows.Forms.Label
    Friend WithEvents Lvl5 As System.Windows.Forms.Label
    Friend WithEvents Lvl4 As System.Windows.Forms.Label
    Friend WithEvents lblAux As System.Windows.Forms.Label
    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents LTankSize As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RTankSize As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LowAlarmUnits As System.Windows.Forms.Label
    Friend WithEvents RGal3 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RRdg2 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RGal2 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RRdg1 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RGal1 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RGal5 As WizardPanel.TELVERIA_UpDownCtl
    Friend WithEvents RGal4 As WizardPanel.TELVERIA_UpDownCtl
#End Region

#Region " Private Data "

    ''' <summary>
    ''' LoadingForm starts True and AskAdjustOK starts True, while FuelChanged and GalsAdjustOK
    ''' start False. These starting values are in effect from just after MyBase.New(), before the
    ''' designer layout runs.
    ''' </summary>
    Private LoadingForm As Boolean = True
    Private FuelChanged As Boolean = False
    Private GalsAdjustOK As Boolean = False
    Private AskAdjustOK As Boolean = True

    ''' <summary>
    ''' units_factor starts at 10, the same value as ReadingFactor. Both are variables, not
    ''' constants, so either can be reassigned at run time.
    ''' </summary>
    Private units_factor As Double = 10#
    Private ReadingFactor As Double = 10# 'This is used to provide better precision

    'Used for fuel switches
    Private Const LSW_MASK As Integer = &HC0   '11000000
    ''' <summary>
    ''' The left pair uses bits 7 and 6 and the right pair uses bits 5 and 4, so the two never
    ''' overlap. For example, &amp;HA0 And LSW_MASK gives &amp;H80, which is LEFT_LOW, and &amp;HA0
    ''' And RSW_MASK gives &amp;H20, which is RIGHT_LOW.
    ''' </summary>
    Private Const RSW_MASK As Integer = &H30   '00110000
    Private Const NO_SWITCH As Integer = &H0   '00000000
    ''' <summary>
    ''' In each pair, HIGH has both bits set and LOW has only the upper bit set. A pair that masks
    ''' to 0 equals NO_SWITCH.
    ''' </summary>
    Private Const LEFT_HIGH As Integer = &HC0  '11000000
    Private Const LEFT_LOW As Integer = &H80   '10000000
    Private Const RIGHT_HIGH As Integer = &H30 '00110000
    Private Const RIGHT_LOW As Integer = &H20  '00100000

    ''' <summary>
    ''' These are the limit pairs: ohms 0.1 to 999.9, frequency 5 to 7000, and volts 0.001 to 5.0.
    ''' Each minimum is above zero.
    ''' </summary>
    Private Const MAX_OHMS As Double = 999.9
    Private Const MIN_OHMS As Double = 0.1
    Private Const MAX_FREQ As Double = 7000.0
    Private Const MIN_FREQ As Double = 5.0
    Private Const MAX_VOLTS As Double = 5.0
    Private Const MIN_VOLTS As Double = 0.001

#End Region

End Class
