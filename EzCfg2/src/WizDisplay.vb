' Defines a wizard page derived from WizardPanel.WizardPanel for setting up gauge displays. The
' page holds two kinds of ActiveX gauge, value and caption labels, numeric limit inputs, limit
' controls for gauge bands, radio buttons for units and band layouts, and buttons for previews and
' defaults. The constructor builds all controls through InitializeComponent and only then sets
' Initialized, so that flag marks the end of designer setup. Dispose releases the designer's
' component container before handing off to the base class. Default band boundaries and colors, a
' refusal message, and several flags make up the state shared across the page.
Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Calls the base constructor first so WizardPanel state exists before the designer code adds
    ''' and configures child controls on this panel.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        Initialized = True

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so managed components are released
        ' on that path and left alone during finalization.
        If disposing Then
            ' components stays Nothing when the designer created no component needing the
            ' container, and this check avoids a null reference in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base panel always gets its own cleanup, after this class has
        ' released its container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' GaugeArray and GaugeDetail are separate panels, one holding the gauge array and one holding
    ''' the per-gauge detail inputs.
    ''' </summary>
    Friend WithEvents GaugeArray As System.Windows.Forms.Panel
    Friend WithEvents GaugeDetail As System.Windows.Forms.Panel
    ''' <summary>
    ''' Gauge plus Gauge0 through Gauge8 give ten AxLGauge fields, and the numbered ones share the
    ''' index range 0 to 8 with Value0-Value8 and NoGauge0-NoGauge8.
    ''' </summary>
    Friend WithEvents Gauge As AxLGAUGELib.AxLGauge
    Friend WithEvents Gauge7 As AxLGAUGELib.AxLGauge
    Friend WithEvents Gauge6 As AxLGAUGELib.AxLGauge
    Friend WithEvents Gauge5 As AxLGAUGELib.AxLGauge
    Friend WithEvents Gauge3 As AxLGAUGELib.AxLGauge
    ''' <summary>
    ''' BandCnt is a NumericUpDown, so its value is kept within the Minimum and Maximum set in the
    ''' designer, and the five Band LimitCtl fields sit next to it.
    ''' </summary>
    Friend WithEvents BandCnt As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents Gauge8 As AxLGAUGELib.AxLGauge
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lblValue As System.Windows.Forms.Label
    ''' <summary>
    ''' Value0 through Value8 are nine labels, one per index 0 to 8, matching the numbering of the
    ''' Gauge and NoGauge fields.
    ''' </summary>
    Friend WithEvents Value1 As System.Windows.Forms.Label
    Friend WithEvents Value2 As System.Windows.Forms.Label
    Friend WithEvents Value8 As System.Windows.Forms.Label
    Friend WithEvents Value7 As System.Windows.Forms.Label
    Friend WithEvents Value6 As System.Windows.Forms.Label
    Friend WithEvents Value5 As System.Windows.Forms.Label
    Friend WithEvents Value4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Value3 As System.Windows.Forms.Label
    Friend WithEvents Value0 As System.Windows.Forms.Label
    ''' <summary>
    ''' RPM, MapGauge and MAP use the AxAGAUGELib wrapper, a different gauge type from the AxLGauge
    ''' fields around them.
    ''' </summary>
    Friend WithEvents RPM As AxAGAUGELib.AxAGauge
    Friend WithEvents MAPZoom As System.Windows.Forms.Panel
    Friend WithEvents MapGauge As AxAGAUGELib.AxAGauge
    Friend WithEvents MapHiAlarm As System.Windows.Forms.NumericUpDown
    Friend WithEvents MapMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents MapUnzoom As System.Windows.Forms.Button
    ''' <summary>
    ''' LowAlarm, HighAlarm, GaugeMin and GaugeMax are NumericUpDown inputs, so each value is
    ''' clamped by the control to its designer range.
    ''' </summary>
    Friend WithEvents LowAlarm As System.Windows.Forms.NumericUpDown
    Friend WithEvents HighAlarm As System.Windows.Forms.NumericUpDown
    Friend WithEvents GaugeMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents GaugeMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents RPMHiAlarm As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Band1 through Band5 are five LimitCtl fields, separate from the three MAPBand limit controls
    ''' declared further down.
    ''' </summary>
    Friend WithEvents Band1 As WizardPanel.LimitCtl
    Friend WithEvents Band5 As WizardPanel.LimitCtl
    Friend WithEvents Band4 As WizardPanel.LimitCtl
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblTIT As System.Windows.Forms.Label
    Friend WithEvents Band3 As WizardPanel.LimitCtl
    Friend WithEvents Band2 As WizardPanel.LimitCtl
    Friend WithEvents Gauge0 As AxLGAUGELib.AxLGauge
    Friend WithEvents Gauge1 As AxLGAUGELib.AxLGauge
    Friend WithEvents Gauge2 As AxLGAUGELib.AxLGauge
    Friend WithEvents Unzoom As System.Windows.Forms.Button
    Friend WithEvents Gauge4 As AxLGAUGELib.AxLGauge
    Friend WithEvents MAPBand2 As WizardPanel.LimitCtl
    Friend WithEvents MAPBand3 As WizardPanel.LimitCtl
    Friend WithEvents MAPBand1 As WizardPanel.LimitCtl
    Friend WithEvents lblMapBand3 As System.Windows.Forms.Label
    ''' <summary>
    ''' MapBandCnt is a separate band count from BandCnt, with MAPBand1 through MAPBand3 next to it.
    ''' </summary>
    Friend WithEvents MapBandCnt As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnGaugeDefaults As System.Windows.Forms.Button
    Friend WithEvents AmpsPanel As System.Windows.Forms.Panel
    Friend WithEvents AmpsGaugeType As System.Windows.Forms.GroupBox
    Friend WithEvents MAP As AxAGAUGELib.AxAGauge
    Friend WithEvents AmpsCharge As System.Windows.Forms.RadioButton
    Friend WithEvents AmpsLoad As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents OATPanel As System.Windows.Forms.Panel
    Friend WithEvents rbOAT_In_F As System.Windows.Forms.RadioButton
    Friend WithEvents rbOAT_In_C As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents VoltsPanel As System.Windows.Forms.Panel
    Friend WithEvents rb24Volt As System.Windows.Forms.RadioButton
    Friend WithEvents rb12Volt As System.Windows.Forms.RadioButton
    Friend WithEvents btnPreviewMAP As System.Windows.Forms.Button
    Friend WithEvents btnPreviewRPM As System.Windows.Forms.Button
    Friend WithEvents btnDefaultRPM As System.Windows.Forms.Button
    Friend WithEvents btnMAPDefaults As System.Windows.Forms.Button
    ''' <summary>
    ''' RPMRYG, RPMRGRG, RPMRYGRG and RPMRG are four radio buttons offering alternative RPM band
    ''' layouts.
    ''' </summary>
    Friend WithEvents RPMRYG As System.Windows.Forms.RadioButton
    Friend WithEvents RPMRGRG As System.Windows.Forms.RadioButton
    Friend WithEvents RPMRYGRG As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RPMRG As System.Windows.Forms.RadioButton
    Friend WithEvents MapLoAlarm As System.Windows.Forms.NumericUpDown
    Friend WithEvents MapMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMapLoAlarm As System.Windows.Forms.Label
    Friend WithEvents lblMapMin As System.Windows.Forms.Label
    Friend WithEvents lblTITDetail As System.Windows.Forms.Label
    Friend WithEvents btnTurbineDefaults As System.Windows.Forms.Button
    Friend WithEvents lbTGauges As System.Windows.Forms.ListBox
    Friend WithEvents lblOATGauge As System.Windows.Forms.Label
    ''' <summary>
    ''' TG00Val through TG11Val make twelve labels, numbered with two digits from 00 to 11.
    ''' </summary>
    Friend WithEvents TG10Val As System.Windows.Forms.Label
    Friend WithEvents TG09Val As System.Windows.Forms.Label
    Friend WithEvents TG08Val As System.Windows.Forms.Label
    Friend WithEvents TG07Val As System.Windows.Forms.Label
    Friend WithEvents TG11Val As System.Windows.Forms.Label
    Friend WithEvents TG05Val As System.Windows.Forms.Label
    ''' <summary>
    ''' NoGauge0 through NoGauge8 are nine panels, one for each index 0 to 8.
    ''' </summary>
    Friend WithEvents NoGauge5 As System.Windows.Forms.Panel
    Friend WithEvents NoGauge4 As System.Windows.Forms.Panel
    Friend WithEvents NoGauge3 As System.Windows.Forms.Panel
    Friend WithEvents NoGauge2 As System.Windows.Forms.Panel
    Friend WithEvents NoGauge1 As System.Windows.Forms.Panel
    Friend WithEvents NoGauge0 As System.Windows.Forms.Panel
    Friend WithEvents NoGauge8 As System.Windows.Forms.Panel
    Friend WithEvents NoGauge7 As System.Windows.Forms.Panel
    Friend WithEvents TG06Val As System.Windows.Forms.Label
    Friend WithEvents TG03Val As System.Windows.Forms.Label
    Friend WithEvents TG02Val As System.Windows.Forms.Label
    Friend WithEvents TG01Val As System.Windows.Forms.Label
    Friend WithEvents NoGauge6 As System.Windows.Forms.Panel
    Friend WithEvents lblOAT As System.Windows.Forms.Label
    Friend WithEvents lblCHTRedline As System.Windows.Forms.Label
    Friend WithEvents lblEGTRedline As System.Windows.Forms.Label
    ''' <summary>
    ''' P0 through P12 make thirteen labels, numbered 0 to 12.
    ''' </summary>
    Friend WithEvents P11 As System.Windows.Forms.Label
    Friend WithEvents P12 As System.Windows.Forms.Label
    Friend WithEvents P6 As System.Windows.Forms.Label
    Friend WithEvents P7 As System.Windows.Forms.Label
    Friend WithEvents P8 As System.Windows.Forms.Label
    Friend WithEvents P3 As System.Windows.Forms.Label
    Friend WithEvents P4 As System.Windows.Forms.Label
    Friend WithEvents TG00Val As System.Windows.Forms.Label
    Friend WithEvents P2 As System.Windows.Forms.Label
    Friend WithEvents TG04Val As System.Windows.Forms.Label
    Friend WithEvents P9 As System.Windows.Forms.Label
    Friend WithEvents P10 As System.Windows.Forms.Label
    Friend WithEvents P5 As System.Windows.Forms.Label
    Friend WithEvents P0 As System.Windows.Forms.Label
    Friend WithEvents P1 As System.Windows.Forms.Label

#End Region

    
    ''' <summary>
    ''' Six default band boundaries rising from 0 to 100, with 10-unit steps at each end and a
    ''' single 60-unit span from 20 to 80.
    ''' </summary>
    Private Bands() As Double = {0.0, 10.0, 20.0, 80.0, 90.0, 100.0}
    ''' <summary>
    ''' Six default colors, the same count as Bands; the first five read red, yellow, lime, yellow,
    ''' red, so the sequence is symmetric about lime, with a sixth red at the end.
    ''' </summary>
    Private GaugeColors() As Drawing.Color = {Color.Red, Color.Yellow, _
        Color.Lime, Color.Yellow, Color.Red, Color.Red}
    ''' <summary>
    ''' Refusal text declared as an instance field rather than a constant, so every WizDisplay
    ''' carries its own copy.
    ''' </summary>
    Private CANNOT_MODIFY As String = _
        "This gauge is a primary instrument and may not be modified."
    ''' <summary>
    ''' Starts False and is set True only as the last step of the constructor, after
    ''' InitializeComponent has returned.
    ''' </summary>
    Private Initialized As Boolean = False
    ''' <summary>
    ''' Holds an AxLGauge reference and starts as Nothing until something assigns it.
    ''' </summary>
    Private LastCtlUsed As AxLGAUGELib.AxLGauge
    ''' <summary>
    ''' Starts True, unlike the other flags declared here, which all start False.
    ''' </summary>
    Private InitDetail As Boolean = True
    Private GaugeChanged As Boolean = False
    ''' <summary>
    ''' Starts False, so no preview is flagged as needed when the page is first created.
    ''' </summary>
    Private m_NeedPreview As Boolean = False
End Class
