Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WizDisplay))
        Me.GaugeArray = New System.Windows.Forms.Panel
        Me.lblOAT = New System.Windows.Forms.Label
        Me.lblCHTRedline = New System.Windows.Forms.Label
        Me.P11 = New System.Windows.Forms.Label
        Me.P12 = New System.Windows.Forms.Label
        Me.P6 = New System.Windows.Forms.Label
        Me.P7 = New System.Windows.Forms.Label
        Me.P8 = New System.Windows.Forms.Label
        Me.P3 = New System.Windows.Forms.Label
        Me.P4 = New System.Windows.Forms.Label
        Me.P2 = New System.Windows.Forms.Label
        Me.P5 = New System.Windows.Forms.Label
        Me.P1 = New System.Windows.Forms.Label
        Me.P0 = New System.Windows.Forms.Label
        Me.P10 = New System.Windows.Forms.Label
        Me.P9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblEGTMin = New System.Windows.Forms.Label
        Me.lblEGTRedline = New System.Windows.Forms.Label
        Me.CHTScale = New AxLGAUGELib.AxLGauge
        Me.EGTScale = New AxLGAUGELib.AxLGauge
        Me.btnDefaults = New System.Windows.Forms.Button
        Me.Value1 = New System.Windows.Forms.Label
        Me.Value2 = New System.Windows.Forms.Label
        Me.Value8 = New System.Windows.Forms.Label
        Me.Value7 = New System.Windows.Forms.Label
        Me.Value6 = New System.Windows.Forms.Label
        Me.Value5 = New System.Windows.Forms.Label
        Me.Value4 = New System.Windows.Forms.Label
        Me.Value3 = New System.Windows.Forms.Label
        Me.Value0 = New System.Windows.Forms.Label
        Me.Gauge8 = New AxLGAUGELib.AxLGauge
        Me.Gauge5 = New AxLGAUGELib.AxLGauge
        Me.Gauge2 = New AxLGAUGELib.AxLGauge
        Me.Gauge7 = New AxLGAUGELib.AxLGauge
        Me.Gauge4 = New AxLGAUGELib.AxLGauge
        Me.Gauge1 = New AxLGAUGELib.AxLGauge
        Me.Gauge6 = New AxLGAUGELib.AxLGauge
        Me.Gauge3 = New AxLGAUGELib.AxLGauge
        Me.Gauge0 = New AxLGAUGELib.AxLGauge
        Me.lblTIT = New System.Windows.Forms.Label
        Me.MAP = New AxAGAUGELib.AxAGauge
        Me.RPM = New AxAGAUGELib.AxAGauge
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbGauges = New System.Windows.Forms.ListBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.NoGauge0 = New System.Windows.Forms.Panel
        Me.NoGauge1 = New System.Windows.Forms.Panel
        Me.NoGauge2 = New System.Windows.Forms.Panel
        Me.NoGauge3 = New System.Windows.Forms.Panel
        Me.NoGauge4 = New System.Windows.Forms.Panel
        Me.NoGauge5 = New System.Windows.Forms.Panel
        Me.NoGauge6 = New System.Windows.Forms.Panel
        Me.NoGauge7 = New System.Windows.Forms.Panel
        Me.NoGauge8 = New System.Windows.Forms.Panel
        Me.GaugeDetail = New System.Windows.Forms.Panel
        Me.lblTITDetail = New System.Windows.Forms.Label
        Me.btnPreview = New System.Windows.Forms.Button
        Me.lblUnits = New System.Windows.Forms.Label
        Me.AmpsPanel = New System.Windows.Forms.Panel
        Me.AmpsGaugeType = New System.Windows.Forms.GroupBox
        Me.AmpsCharge = New System.Windows.Forms.RadioButton
        Me.AmpsLoad = New System.Windows.Forms.RadioButton
        Me.btnGaugeDefaults = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GaugeMin = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.LowAlarm = New System.Windows.Forms.NumericUpDown
        Me.lblLowAlarm = New System.Windows.Forms.Label
        Me.HighAlarm = New System.Windows.Forms.NumericUpDown
        Me.lblHighAlarm = New System.Windows.Forms.Label
        Me.GaugeMax = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblValue = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BandCnt = New System.Windows.Forms.NumericUpDown
        Me.Band2 = New WizardPanel.LimitCtl
        Me.Band3 = New WizardPanel.LimitCtl
        Me.Band4 = New WizardPanel.LimitCtl
        Me.Band5 = New WizardPanel.LimitCtl
        Me.Band1 = New WizardPanel.LimitCtl
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lbl5 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Unzoom = New System.Windows.Forms.Button
        Me.Gauge = New AxLGAUGELib.AxLGauge
        Me.Label9 = New System.Windows.Forms.Label
        Me.VoltsPanel = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rb24Volt = New System.Windows.Forms.RadioButton
        Me.rb12Volt = New System.Windows.Forms.RadioButton
        Me.OATPanel = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbOAT_In_F = New System.Windows.Forms.RadioButton
        Me.rbOAT_In_C = New System.Windows.Forms.RadioButton
        Me.MAPZoom = New System.Windows.Forms.Panel
        Me.MapLoAlarm = New System.Windows.Forms.NumericUpDown
        Me.lblMapLoAlarm = New System.Windows.Forms.Label
        Me.MapMin = New System.Windows.Forms.NumericUpDown
        Me.lblMapMin = New System.Windows.Forms.Label
        Me.btnMAPDefaults = New System.Windows.Forms.Button
        Me.btnPreviewMAP = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.MAPBand5 = New WizardPanel.LimitCtl
        Me.lblMapBand5 = New System.Windows.Forms.Label
        Me.MAPBand4 = New WizardPanel.LimitCtl
        Me.lblMapBand4 = New System.Windows.Forms.Label
        Me.MapBandCnt = New System.Windows.Forms.NumericUpDown
        Me.MAPBand2 = New WizardPanel.LimitCtl
        Me.MAPBand3 = New WizardPanel.LimitCtl
        Me.MAPBand1 = New WizardPanel.LimitCtl
        Me.lblMapBand3 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.btnMAPCancel = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.MapGauge = New AxAGAUGELib.AxAGauge
        Me.MapHiAlarm = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.MapMax = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.MapUnzoom = New System.Windows.Forms.Button
        Me.RPMHiAlarm = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.RPMMax = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.RPMGauge = New AxAGAUGELib.AxAGauge
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RPMBand5 = New WizardPanel.LimitCtl
        Me.lblRPMBand5 = New System.Windows.Forms.Label
        Me.RPMBand4 = New WizardPanel.LimitCtl
        Me.lblRPMBand4 = New System.Windows.Forms.Label
        Me.RPMBandCnt = New System.Windows.Forms.NumericUpDown
        Me.RPMBand2 = New WizardPanel.LimitCtl
        Me.RPMBand3 = New WizardPanel.LimitCtl
        Me.RPMBand1 = New WizardPanel.LimitCtl
        Me.lblRPMBand3 = New System.Windows.Forms.Label
        Me.lblRPMBand2 = New System.Windows.Forms.Label
        Me.lblRPMBand1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.RPMUnzoom = New System.Windows.Forms.Button
        Me.RPMZoom = New System.Windows.Forms.Panel
        Me.RPMRYG = New System.Windows.Forms.RadioButton
        Me.RPMRGRG = New System.Windows.Forms.RadioButton
        Me.RPMRYGRG = New System.Windows.Forms.RadioButton
        Me.RPMRG = New System.Windows.Forms.RadioButton
        Me.btnDefaultRPM = New System.Windows.Forms.Button
        Me.btnPreviewRPM = New System.Windows.Forms.Button
        Me.btnRPMCancel = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.TurbineArray = New System.Windows.Forms.Panel
        Me.lbTGauges = New System.Windows.Forms.ListBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.lblOATGauge = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.TG10Val = New System.Windows.Forms.Label
        Me.TG09Val = New System.Windows.Forms.Label
        Me.TG08Val = New System.Windows.Forms.Label
        Me.TG07Val = New System.Windows.Forms.Label
        Me.TG11Val = New System.Windows.Forms.Label
        Me.TG10 = New AxLGAUGELib.AxLGauge
        Me.TG09 = New AxLGAUGELib.AxLGauge
        Me.TG08 = New AxLGAUGELib.AxLGauge
        Me.TG07 = New AxLGAUGELib.AxLGauge
        Me.TG11 = New AxLGAUGELib.AxLGauge
        Me.btnTurbineDefaults = New System.Windows.Forms.Button
        Me.TG05Val = New System.Windows.Forms.Label
        Me.TG06Val = New System.Windows.Forms.Label
        Me.TG03Val = New System.Windows.Forms.Label
        Me.TG02Val = New System.Windows.Forms.Label
        Me.TG01Val = New System.Windows.Forms.Label
        Me.TG00Val = New System.Windows.Forms.Label
        Me.TG04Val = New System.Windows.Forms.Label
        Me.TG03 = New AxLGAUGELib.AxLGauge
        Me.TG02 = New AxLGAUGELib.AxLGauge
        Me.TG06 = New AxLGAUGELib.AxLGauge
        Me.TG01 = New AxLGAUGELib.AxLGauge
        Me.TG05 = New AxLGAUGELib.AxLGauge
        Me.TG00 = New AxLGAUGELib.AxLGauge
        Me.TG04 = New AxLGAUGELib.AxLGauge
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GaugeArray.SuspendLayout()
        CType(Me.CHTScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EGTScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GaugeDetail.SuspendLayout()
        Me.AmpsPanel.SuspendLayout()
        Me.AmpsGaugeType.SuspendLayout()
        CType(Me.GaugeMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HighAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GaugeMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.BandCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gauge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VoltsPanel.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.OATPanel.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.MAPZoom.SuspendLayout()
        CType(Me.MapLoAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.MapBandCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapHiAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MapMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPMHiAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPMMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RPMGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.RPMBandCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RPMZoom.SuspendLayout()
        Me.TurbineArray.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TG10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TG04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(304, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(232, 40)
        Me.lblTitle.Text = "Gauge Configuration"
        '
        'Picture
        '
        Me.Picture.Name = "Picture"
        '
        'GaugeArray
        '
        Me.GaugeArray.BackColor = System.Drawing.Color.Black
        Me.GaugeArray.Controls.Add(Me.lblOAT)
        Me.GaugeArray.Controls.Add(Me.lblCHTRedline)
        Me.GaugeArray.Controls.Add(Me.P11)
        Me.GaugeArray.Controls.Add(Me.P12)
        Me.GaugeArray.Controls.Add(Me.P6)
        Me.GaugeArray.Controls.Add(Me.P7)
        Me.GaugeArray.Controls.Add(Me.P8)
        Me.GaugeArray.Controls.Add(Me.P3)
        Me.GaugeArray.Controls.Add(Me.P4)
        Me.GaugeArray.Controls.Add(Me.P2)
        Me.GaugeArray.Controls.Add(Me.P5)
        Me.GaugeArray.Controls.Add(Me.P1)
        Me.GaugeArray.Controls.Add(Me.P0)
        Me.GaugeArray.Controls.Add(Me.P10)
        Me.GaugeArray.Controls.Add(Me.P9)
        Me.GaugeArray.Controls.Add(Me.Label3)
        Me.GaugeArray.Controls.Add(Me.Label31)
        Me.GaugeArray.Controls.Add(Me.lblEGTMin)
        Me.GaugeArray.Controls.Add(Me.lblEGTRedline)
        Me.GaugeArray.Controls.Add(Me.CHTScale)
        Me.GaugeArray.Controls.Add(Me.EGTScale)
        Me.GaugeArray.Controls.Add(Me.btnDefaults)
        Me.GaugeArray.Controls.Add(Me.Value1)
        Me.GaugeArray.Controls.Add(Me.Value2)
        Me.GaugeArray.Controls.Add(Me.Value8)
        Me.GaugeArray.Controls.Add(Me.Value7)
        Me.GaugeArray.Controls.Add(Me.Value6)
        Me.GaugeArray.Controls.Add(Me.Value5)
        Me.GaugeArray.Controls.Add(Me.Value4)
        Me.GaugeArray.Controls.Add(Me.Value3)
        Me.GaugeArray.Controls.Add(Me.Value0)
        Me.GaugeArray.Controls.Add(Me.Gauge8)
        Me.GaugeArray.Controls.Add(Me.Gauge5)
        Me.GaugeArray.Controls.Add(Me.Gauge2)
        Me.GaugeArray.Controls.Add(Me.Gauge7)
        Me.GaugeArray.Controls.Add(Me.Gauge4)
        Me.GaugeArray.Controls.Add(Me.Gauge1)
        Me.GaugeArray.Controls.Add(Me.Gauge6)
        Me.GaugeArray.Controls.Add(Me.Gauge3)
        Me.GaugeArray.Controls.Add(Me.Gauge0)
        Me.GaugeArray.Controls.Add(Me.lblTIT)
        Me.GaugeArray.Controls.Add(Me.MAP)
        Me.GaugeArray.Controls.Add(Me.RPM)
        Me.GaugeArray.Controls.Add(Me.Panel1)
        Me.GaugeArray.Controls.Add(Me.NoGauge0)
        Me.GaugeArray.Controls.Add(Me.NoGauge1)
        Me.GaugeArray.Controls.Add(Me.NoGauge2)
        Me.GaugeArray.Controls.Add(Me.NoGauge3)
        Me.GaugeArray.Controls.Add(Me.NoGauge4)
        Me.GaugeArray.Controls.Add(Me.NoGauge5)
        Me.GaugeArray.Controls.Add(Me.NoGauge6)
        Me.GaugeArray.Controls.Add(Me.NoGauge7)
        Me.GaugeArray.Controls.Add(Me.NoGauge8)
        Me.GaugeArray.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GaugeArray.Location = New System.Drawing.Point(0, 0)
        Me.GaugeArray.Name = "GaugeArray"
        Me.GaugeArray.Size = New System.Drawing.Size(536, 304)
        Me.GaugeArray.TabIndex = 20
        '
        'lblOAT
        '
        Me.lblOAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOAT.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.lblOAT.Location = New System.Drawing.Point(104, 152)
        Me.lblOAT.Name = "lblOAT"
        Me.lblOAT.Size = New System.Drawing.Size(48, 16)
        Me.lblOAT.TabIndex = 84
        Me.lblOAT.Text = "OAT 32"
        Me.lblOAT.Visible = False
        '
        'lblCHTRedline
        '
        Me.lblCHTRedline.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHTRedline.ForeColor = System.Drawing.Color.Red
        Me.lblCHTRedline.Location = New System.Drawing.Point(118, 192)
        Me.lblCHTRedline.Name = "lblCHTRedline"
        Me.lblCHTRedline.Size = New System.Drawing.Size(24, 16)
        Me.lblCHTRedline.TabIndex = 83
        Me.lblCHTRedline.Text = "460"
        Me.lblCHTRedline.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'P11
        '
        Me.P11.BackColor = System.Drawing.Color.Transparent
        Me.P11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P11.ForeColor = System.Drawing.Color.Red
        Me.P11.Location = New System.Drawing.Point(16, 224)
        Me.P11.Name = "P11"
        Me.P11.Size = New System.Drawing.Size(16, 16)
        Me.P11.TabIndex = 82
        Me.P11.Text = "P"
        '
        'P12
        '
        Me.P12.BackColor = System.Drawing.Color.Transparent
        Me.P12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P12.ForeColor = System.Drawing.Color.Red
        Me.P12.Location = New System.Drawing.Point(88, 224)
        Me.P12.Name = "P12"
        Me.P12.Size = New System.Drawing.Size(16, 16)
        Me.P12.TabIndex = 81
        Me.P12.Text = "P"
        '
        'P6
        '
        Me.P6.BackColor = System.Drawing.Color.Transparent
        Me.P6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P6.ForeColor = System.Drawing.Color.Red
        Me.P6.Location = New System.Drawing.Point(144, 240)
        Me.P6.Name = "P6"
        Me.P6.Size = New System.Drawing.Size(16, 16)
        Me.P6.TabIndex = 80
        Me.P6.Text = "P"
        '
        'P7
        '
        Me.P7.BackColor = System.Drawing.Color.Transparent
        Me.P7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P7.ForeColor = System.Drawing.Color.Red
        Me.P7.Location = New System.Drawing.Point(192, 240)
        Me.P7.Name = "P7"
        Me.P7.Size = New System.Drawing.Size(16, 16)
        Me.P7.TabIndex = 79
        Me.P7.Text = "P"
        '
        'P8
        '
        Me.P8.BackColor = System.Drawing.Color.Transparent
        Me.P8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P8.ForeColor = System.Drawing.Color.Red
        Me.P8.Location = New System.Drawing.Point(248, 240)
        Me.P8.Name = "P8"
        Me.P8.Size = New System.Drawing.Size(16, 16)
        Me.P8.TabIndex = 78
        Me.P8.Text = "P"
        '
        'P3
        '
        Me.P3.BackColor = System.Drawing.Color.Transparent
        Me.P3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3.ForeColor = System.Drawing.Color.Red
        Me.P3.Location = New System.Drawing.Point(144, 120)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(16, 16)
        Me.P3.TabIndex = 77
        Me.P3.Text = "P"
        '
        'P4
        '
        Me.P4.BackColor = System.Drawing.Color.Transparent
        Me.P4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4.ForeColor = System.Drawing.Color.Red
        Me.P4.Location = New System.Drawing.Point(192, 120)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(16, 16)
        Me.P4.TabIndex = 76
        Me.P4.Text = "P"
        '
        'P2
        '
        Me.P2.BackColor = System.Drawing.Color.Transparent
        Me.P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2.ForeColor = System.Drawing.Color.Red
        Me.P2.Location = New System.Drawing.Point(248, 24)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(16, 16)
        Me.P2.TabIndex = 75
        Me.P2.Text = "P"
        '
        'P5
        '
        Me.P5.BackColor = System.Drawing.Color.Transparent
        Me.P5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P5.ForeColor = System.Drawing.Color.Red
        Me.P5.Location = New System.Drawing.Point(248, 120)
        Me.P5.Name = "P5"
        Me.P5.Size = New System.Drawing.Size(16, 16)
        Me.P5.TabIndex = 74
        Me.P5.Text = "P"
        '
        'P1
        '
        Me.P1.BackColor = System.Drawing.Color.Transparent
        Me.P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1.ForeColor = System.Drawing.Color.Red
        Me.P1.Location = New System.Drawing.Point(192, 24)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(16, 16)
        Me.P1.TabIndex = 73
        Me.P1.Text = "P"
        '
        'P0
        '
        Me.P0.BackColor = System.Drawing.Color.Transparent
        Me.P0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P0.ForeColor = System.Drawing.Color.Red
        Me.P0.Location = New System.Drawing.Point(144, 24)
        Me.P0.Name = "P0"
        Me.P0.Size = New System.Drawing.Size(16, 16)
        Me.P0.TabIndex = 72
        Me.P0.Text = "P"
        '
        'P10
        '
        Me.P10.BackColor = System.Drawing.Color.Transparent
        Me.P10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P10.ForeColor = System.Drawing.Color.Red
        Me.P10.Location = New System.Drawing.Point(16, 136)
        Me.P10.Name = "P10"
        Me.P10.Size = New System.Drawing.Size(16, 16)
        Me.P10.TabIndex = 71
        Me.P10.Text = "P"
        '
        'P9
        '
        Me.P9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P9.ForeColor = System.Drawing.Color.Red
        Me.P9.Location = New System.Drawing.Point(16, 16)
        Me.P9.Name = "P9"
        Me.P9.Size = New System.Drawing.Size(16, 16)
        Me.P9.TabIndex = 70
        Me.P9.Text = "P"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(200, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "___ FUEL QTY ___"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(304, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(232, 32)
        Me.Label31.TabIndex = 68
        Me.Label31.Text = "Gauge Configuration"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEGTMin
        '
        Me.lblEGTMin.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEGTMin.ForeColor = System.Drawing.Color.White
        Me.lblEGTMin.Location = New System.Drawing.Point(12, 256)
        Me.lblEGTMin.Name = "lblEGTMin"
        Me.lblEGTMin.Size = New System.Drawing.Size(24, 8)
        Me.lblEGTMin.TabIndex = 65
        Me.lblEGTMin.Text = "825"
        Me.lblEGTMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEGTRedline
        '
        Me.lblEGTRedline.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEGTRedline.ForeColor = System.Drawing.Color.Red
        Me.lblEGTRedline.Location = New System.Drawing.Point(12, 196)
        Me.lblEGTRedline.Name = "lblEGTRedline"
        Me.lblEGTRedline.Size = New System.Drawing.Size(24, 8)
        Me.lblEGTRedline.TabIndex = 64
        Me.lblEGTRedline.Text = "1650"
        Me.lblEGTRedline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CHTScale
        '
        Me.CHTScale.ContainingControl = Me
        Me.CHTScale.Location = New System.Drawing.Point(88, 184)
        Me.CHTScale.Name = "CHTScale"
        Me.CHTScale.OcxState = CType(resources.GetObject("CHTScale.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CHTScale.Size = New System.Drawing.Size(48, 86)
        Me.CHTScale.TabIndex = 63
        Me.CHTScale.Tag = "13"
        '
        'EGTScale
        '
        Me.EGTScale.ContainingControl = Me
        Me.EGTScale.Location = New System.Drawing.Point(8, 184)
        Me.EGTScale.Name = "EGTScale"
        Me.EGTScale.OcxState = CType(resources.GetObject("EGTScale.OcxState"), System.Windows.Forms.AxHost.State)
        Me.EGTScale.Size = New System.Drawing.Size(48, 86)
        Me.EGTScale.TabIndex = 62
        Me.EGTScale.Tag = "12"
        '
        'btnDefaults
        '
        Me.btnDefaults.BackColor = System.Drawing.Color.DarkGray
        Me.btnDefaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefaults.ForeColor = System.Drawing.Color.Black
        Me.btnDefaults.Location = New System.Drawing.Point(40, 272)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.TabIndex = 61
        Me.btnDefaults.Text = "Defaults"
        '
        'Value1
        '
        Me.Value1.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value1.ForeColor = System.Drawing.Color.White
        Me.Value1.Location = New System.Drawing.Point(192, 72)
        Me.Value1.Name = "Value1"
        Me.Value1.Size = New System.Drawing.Size(48, 16)
        Me.Value1.TabIndex = 56
        Me.Value1.Text = "00.0"
        Me.Value1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value2
        '
        Me.Value2.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value2.ForeColor = System.Drawing.Color.White
        Me.Value2.Location = New System.Drawing.Point(248, 72)
        Me.Value2.Name = "Value2"
        Me.Value2.Size = New System.Drawing.Size(48, 16)
        Me.Value2.TabIndex = 55
        Me.Value2.Text = "00.0"
        Me.Value2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value8
        '
        Me.Value8.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value8.ForeColor = System.Drawing.Color.White
        Me.Value8.Location = New System.Drawing.Point(248, 288)
        Me.Value8.Name = "Value8"
        Me.Value8.Size = New System.Drawing.Size(48, 16)
        Me.Value8.TabIndex = 54
        Me.Value8.Text = "00.0"
        Me.Value8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value7
        '
        Me.Value7.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value7.ForeColor = System.Drawing.Color.White
        Me.Value7.Location = New System.Drawing.Point(192, 288)
        Me.Value7.Name = "Value7"
        Me.Value7.Size = New System.Drawing.Size(48, 16)
        Me.Value7.TabIndex = 53
        Me.Value7.Text = "00.0"
        Me.Value7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value6
        '
        Me.Value6.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value6.ForeColor = System.Drawing.Color.White
        Me.Value6.Location = New System.Drawing.Point(144, 288)
        Me.Value6.Name = "Value6"
        Me.Value6.Size = New System.Drawing.Size(48, 16)
        Me.Value6.TabIndex = 52
        Me.Value6.Text = "00.0"
        Me.Value6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value5
        '
        Me.Value5.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value5.ForeColor = System.Drawing.Color.White
        Me.Value5.Location = New System.Drawing.Point(248, 176)
        Me.Value5.Name = "Value5"
        Me.Value5.Size = New System.Drawing.Size(48, 16)
        Me.Value5.TabIndex = 51
        Me.Value5.Text = "00.0"
        Me.Value5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value4
        '
        Me.Value4.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value4.ForeColor = System.Drawing.Color.White
        Me.Value4.Location = New System.Drawing.Point(192, 176)
        Me.Value4.Name = "Value4"
        Me.Value4.Size = New System.Drawing.Size(48, 16)
        Me.Value4.TabIndex = 50
        Me.Value4.Text = "00.0"
        Me.Value4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value3
        '
        Me.Value3.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value3.ForeColor = System.Drawing.Color.White
        Me.Value3.Location = New System.Drawing.Point(144, 176)
        Me.Value3.Name = "Value3"
        Me.Value3.Size = New System.Drawing.Size(48, 16)
        Me.Value3.TabIndex = 49
        Me.Value3.Text = "00.0"
        Me.Value3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Value0
        '
        Me.Value0.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value0.ForeColor = System.Drawing.Color.White
        Me.Value0.Location = New System.Drawing.Point(144, 72)
        Me.Value0.Name = "Value0"
        Me.Value0.Size = New System.Drawing.Size(48, 16)
        Me.Value0.TabIndex = 48
        Me.Value0.Text = "00.0"
        Me.Value0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Gauge8
        '
        Me.Gauge8.ContainingControl = Me
        Me.Gauge8.Location = New System.Drawing.Point(248, 216)
        Me.Gauge8.Name = "Gauge8"
        Me.Gauge8.OcxState = CType(resources.GetObject("Gauge8.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge8.Size = New System.Drawing.Size(48, 72)
        Me.Gauge8.TabIndex = 47
        Me.Gauge8.Tag = "8"
        '
        'Gauge5
        '
        Me.Gauge5.ContainingControl = Me
        Me.Gauge5.Location = New System.Drawing.Point(248, 102)
        Me.Gauge5.Name = "Gauge5"
        Me.Gauge5.OcxState = CType(resources.GetObject("Gauge5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge5.Size = New System.Drawing.Size(48, 72)
        Me.Gauge5.TabIndex = 46
        Me.Gauge5.Tag = "5"
        '
        'Gauge2
        '
        Me.Gauge2.ContainingControl = Me
        Me.Gauge2.Location = New System.Drawing.Point(248, 3)
        Me.Gauge2.Name = "Gauge2"
        Me.Gauge2.OcxState = CType(resources.GetObject("Gauge2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge2.Size = New System.Drawing.Size(48, 72)
        Me.Gauge2.TabIndex = 45
        Me.Gauge2.Tag = "2"
        '
        'Gauge7
        '
        Me.Gauge7.ContainingControl = Me
        Me.Gauge7.Location = New System.Drawing.Point(192, 216)
        Me.Gauge7.Name = "Gauge7"
        Me.Gauge7.OcxState = CType(resources.GetObject("Gauge7.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge7.Size = New System.Drawing.Size(48, 72)
        Me.Gauge7.TabIndex = 44
        Me.Gauge7.Tag = "7"
        '
        'Gauge4
        '
        Me.Gauge4.ContainingControl = Me
        Me.Gauge4.Location = New System.Drawing.Point(192, 102)
        Me.Gauge4.Name = "Gauge4"
        Me.Gauge4.OcxState = CType(resources.GetObject("Gauge4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge4.Size = New System.Drawing.Size(48, 72)
        Me.Gauge4.TabIndex = 43
        Me.Gauge4.Tag = "4"
        '
        'Gauge1
        '
        Me.Gauge1.ContainingControl = Me
        Me.Gauge1.Location = New System.Drawing.Point(192, 3)
        Me.Gauge1.Name = "Gauge1"
        Me.Gauge1.OcxState = CType(resources.GetObject("Gauge1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge1.Size = New System.Drawing.Size(48, 72)
        Me.Gauge1.TabIndex = 42
        Me.Gauge1.Tag = "1"
        '
        'Gauge6
        '
        Me.Gauge6.ContainingControl = Me
        Me.Gauge6.Location = New System.Drawing.Point(144, 216)
        Me.Gauge6.Name = "Gauge6"
        Me.Gauge6.OcxState = CType(resources.GetObject("Gauge6.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge6.Size = New System.Drawing.Size(48, 72)
        Me.Gauge6.TabIndex = 41
        Me.Gauge6.Tag = "6"
        '
        'Gauge3
        '
        Me.Gauge3.ContainingControl = Me
        Me.Gauge3.Location = New System.Drawing.Point(144, 102)
        Me.Gauge3.Name = "Gauge3"
        Me.Gauge3.OcxState = CType(resources.GetObject("Gauge3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge3.Size = New System.Drawing.Size(48, 72)
        Me.Gauge3.TabIndex = 40
        Me.Gauge3.Tag = "3"
        '
        'Gauge0
        '
        Me.Gauge0.AllowDrop = True
        Me.Gauge0.ContainingControl = Me
        Me.Gauge0.Location = New System.Drawing.Point(144, 3)
        Me.Gauge0.Name = "Gauge0"
        Me.Gauge0.OcxState = CType(resources.GetObject("Gauge0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge0.Size = New System.Drawing.Size(48, 72)
        Me.Gauge0.TabIndex = 39
        Me.Gauge0.Tag = "0"
        '
        'lblTIT
        '
        Me.lblTIT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIT.ForeColor = System.Drawing.Color.White
        Me.lblTIT.Location = New System.Drawing.Point(18, 164)
        Me.lblTIT.Name = "lblTIT"
        Me.lblTIT.Size = New System.Drawing.Size(32, 23)
        Me.lblTIT.TabIndex = 66
        Me.lblTIT.Text = "TIT"
        Me.lblTIT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTIT.Visible = False
        '
        'MAP
        '
        Me.MAP.ContainingControl = Me
        Me.MAP.Location = New System.Drawing.Point(8, 88)
        Me.MAP.Name = "MAP"
        Me.MAP.OcxState = CType(resources.GetObject("MAP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MAP.Size = New System.Drawing.Size(136, 112)
        Me.MAP.TabIndex = 58
        Me.MAP.Tag = "10"
        '
        'RPM
        '
        Me.RPM.ContainingControl = Me
        Me.RPM.Location = New System.Drawing.Point(8, 0)
        Me.RPM.Name = "RPM"
        Me.RPM.OcxState = CType(resources.GetObject("RPM.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RPM.Size = New System.Drawing.Size(136, 112)
        Me.RPM.TabIndex = 57
        Me.RPM.Tag = "9"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbGauges)
        Me.Panel1.Controls.Add(Me.RichTextBox1)
        Me.Panel1.Location = New System.Drawing.Point(296, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 264)
        Me.Panel1.TabIndex = 67
        '
        'lbGauges
        '
        Me.lbGauges.BackColor = System.Drawing.SystemColors.Window
        Me.lbGauges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbGauges.Items.AddRange(New Object() {"AMPS", "CDT", "CLD", "DIF", "END", "FUEL-FLW", "FUEL-P", "HCHT", "HP", "IAT", "LFT FUEL", "MPG", "OAT", "OIL-P", "OIL-T", "REM", "REQ", "RES", "RHT FUEL", "USD", "VOLTS"})
        Me.lbGauges.Location = New System.Drawing.Point(8, 8)
        Me.lbGauges.Name = "lbGauges"
        Me.lbGauges.Size = New System.Drawing.Size(64, 251)
        Me.lbGauges.Sorted = True
        Me.lbGauges.TabIndex = 12
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(72, 8)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(160, 251)
        Me.RichTextBox1.TabIndex = 13
        Me.RichTextBox1.Text = "The EDM900 family of products allow the pilot to decide what values to display on the EDM display." & _
        Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "To add a value to a display:" & Global.Microsoft.VisualBasic.ChrW(10) & "1. Select the value fr" & _
        "om the list" & Global.Microsoft.VisualBasic.ChrW(10) & "2. Click on the desired gauge position" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Values re" & _
        "placed in the EDM display will be returned to the list of available values to be" & _
        " added to the display." & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Gauges marked with a RED P are pr" & _
        "imary gauges and cannot be changed.  Double click on any other gauge to modify t" & _
        "he gauge details (colors, alarm triggers, etc)."
        '
        'NoGauge0
        '
        Me.NoGauge0.Location = New System.Drawing.Point(144, 0)
        Me.NoGauge0.Name = "NoGauge0"
        Me.NoGauge0.Size = New System.Drawing.Size(48, 88)
        Me.NoGauge0.TabIndex = 88
        Me.NoGauge0.Tag = "0"
        '
        'NoGauge1
        '
        Me.NoGauge1.Location = New System.Drawing.Point(192, 0)
        Me.NoGauge1.Name = "NoGauge1"
        Me.NoGauge1.Size = New System.Drawing.Size(48, 88)
        Me.NoGauge1.TabIndex = 89
        Me.NoGauge1.Tag = "1"
        '
        'NoGauge2
        '
        Me.NoGauge2.Location = New System.Drawing.Point(248, 0)
        Me.NoGauge2.Name = "NoGauge2"
        Me.NoGauge2.Size = New System.Drawing.Size(48, 88)
        Me.NoGauge2.TabIndex = 90
        Me.NoGauge2.Tag = "2"
        '
        'NoGauge3
        '
        Me.NoGauge3.Location = New System.Drawing.Point(144, 96)
        Me.NoGauge3.Name = "NoGauge3"
        Me.NoGauge3.Size = New System.Drawing.Size(48, 96)
        Me.NoGauge3.TabIndex = 91
        Me.NoGauge3.Tag = "3"
        '
        'NoGauge4
        '
        Me.NoGauge4.Location = New System.Drawing.Point(192, 96)
        Me.NoGauge4.Name = "NoGauge4"
        Me.NoGauge4.Size = New System.Drawing.Size(48, 96)
        Me.NoGauge4.TabIndex = 92
        Me.NoGauge4.Tag = "4"
        '
        'NoGauge5
        '
        Me.NoGauge5.Location = New System.Drawing.Point(248, 96)
        Me.NoGauge5.Name = "NoGauge5"
        Me.NoGauge5.Size = New System.Drawing.Size(48, 96)
        Me.NoGauge5.TabIndex = 93
        Me.NoGauge5.Tag = "5"
        '
        'NoGauge6
        '
        Me.NoGauge6.Location = New System.Drawing.Point(144, 216)
        Me.NoGauge6.Name = "NoGauge6"
        Me.NoGauge6.Size = New System.Drawing.Size(48, 88)
        Me.NoGauge6.TabIndex = 85
        Me.NoGauge6.Tag = "6"
        '
        'NoGauge7
        '
        Me.NoGauge7.Location = New System.Drawing.Point(192, 216)
        Me.NoGauge7.Name = "NoGauge7"
        Me.NoGauge7.Size = New System.Drawing.Size(48, 88)
        Me.NoGauge7.TabIndex = 86
        Me.NoGauge7.Tag = "7"
        '
        'NoGauge8
        '
        Me.NoGauge8.Location = New System.Drawing.Point(248, 216)
        Me.NoGauge8.Name = "NoGauge8"
        Me.NoGauge8.Size = New System.Drawing.Size(48, 88)
        Me.NoGauge8.TabIndex = 87
        Me.NoGauge8.Tag = "8"
        '
        'GaugeDetail
        '
        Me.GaugeDetail.BackColor = System.Drawing.Color.Black
        Me.GaugeDetail.Controls.Add(Me.lblTITDetail)
        Me.GaugeDetail.Controls.Add(Me.btnPreview)
        Me.GaugeDetail.Controls.Add(Me.lblUnits)
        Me.GaugeDetail.Controls.Add(Me.AmpsPanel)
        Me.GaugeDetail.Controls.Add(Me.btnGaugeDefaults)
        Me.GaugeDetail.Controls.Add(Me.btnCancel)
        Me.GaugeDetail.Controls.Add(Me.GaugeMin)
        Me.GaugeDetail.Controls.Add(Me.Label12)
        Me.GaugeDetail.Controls.Add(Me.LowAlarm)
        Me.GaugeDetail.Controls.Add(Me.lblLowAlarm)
        Me.GaugeDetail.Controls.Add(Me.HighAlarm)
        Me.GaugeDetail.Controls.Add(Me.lblHighAlarm)
        Me.GaugeDetail.Controls.Add(Me.GaugeMax)
        Me.GaugeDetail.Controls.Add(Me.Label2)
        Me.GaugeDetail.Controls.Add(Me.Label1)
        Me.GaugeDetail.Controls.Add(Me.lblValue)
        Me.GaugeDetail.Controls.Add(Me.GroupBox1)
        Me.GaugeDetail.Controls.Add(Me.Unzoom)
        Me.GaugeDetail.Controls.Add(Me.Gauge)
        Me.GaugeDetail.Controls.Add(Me.Label9)
        Me.GaugeDetail.Controls.Add(Me.VoltsPanel)
        Me.GaugeDetail.Controls.Add(Me.OATPanel)
        Me.GaugeDetail.ForeColor = System.Drawing.Color.Black
        Me.GaugeDetail.Location = New System.Drawing.Point(0, 0)
        Me.GaugeDetail.Name = "GaugeDetail"
        Me.GaugeDetail.Size = New System.Drawing.Size(536, 304)
        Me.GaugeDetail.TabIndex = 21
        '
        'lblTITDetail
        '
        Me.lblTITDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTITDetail.ForeColor = System.Drawing.Color.White
        Me.lblTITDetail.Location = New System.Drawing.Point(180, 16)
        Me.lblTITDetail.Name = "lblTITDetail"
        Me.lblTITDetail.Size = New System.Drawing.Size(88, 23)
        Me.lblTITDetail.TabIndex = 87
        Me.lblTITDetail.Text = "TIT"
        Me.lblTITDetail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblTITDetail.Visible = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Silver
        Me.btnPreview.Location = New System.Drawing.Point(352, 176)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(120, 23)
        Me.btnPreview.TabIndex = 85
        Me.btnPreview.Text = "Preview Changes"
        '
        'lblUnits
        '
        Me.lblUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnits.ForeColor = System.Drawing.Color.White
        Me.lblUnits.Location = New System.Drawing.Point(272, 237)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(48, 23)
        Me.lblUnits.TabIndex = 75
        Me.lblUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AmpsPanel
        '
        Me.AmpsPanel.Controls.Add(Me.AmpsGaugeType)
        Me.AmpsPanel.Location = New System.Drawing.Point(312, 208)
        Me.AmpsPanel.Name = "AmpsPanel"
        Me.AmpsPanel.Size = New System.Drawing.Size(224, 100)
        Me.AmpsPanel.TabIndex = 83
        '
        'AmpsGaugeType
        '
        Me.AmpsGaugeType.Controls.Add(Me.AmpsCharge)
        Me.AmpsGaugeType.Controls.Add(Me.AmpsLoad)
        Me.AmpsGaugeType.ForeColor = System.Drawing.Color.White
        Me.AmpsGaugeType.Location = New System.Drawing.Point(8, 42)
        Me.AmpsGaugeType.Name = "AmpsGaugeType"
        Me.AmpsGaugeType.Size = New System.Drawing.Size(202, 48)
        Me.AmpsGaugeType.TabIndex = 84
        Me.AmpsGaugeType.TabStop = False
        Me.AmpsGaugeType.Text = "Gauge Type"
        '
        'AmpsCharge
        '
        Me.AmpsCharge.Checked = True
        Me.AmpsCharge.Location = New System.Drawing.Point(80, 16)
        Me.AmpsCharge.Name = "AmpsCharge"
        Me.AmpsCharge.Size = New System.Drawing.Size(120, 24)
        Me.AmpsCharge.TabIndex = 1
        Me.AmpsCharge.TabStop = True
        Me.AmpsCharge.Text = "Charge/Discharge"
        '
        'AmpsLoad
        '
        Me.AmpsLoad.Location = New System.Drawing.Point(16, 16)
        Me.AmpsLoad.Name = "AmpsLoad"
        Me.AmpsLoad.Size = New System.Drawing.Size(48, 24)
        Me.AmpsLoad.TabIndex = 0
        Me.AmpsLoad.Text = "Load"
        '
        'btnGaugeDefaults
        '
        Me.btnGaugeDefaults.BackColor = System.Drawing.Color.DarkGray
        Me.btnGaugeDefaults.ForeColor = System.Drawing.Color.Black
        Me.btnGaugeDefaults.Location = New System.Drawing.Point(208, 272)
        Me.btnGaugeDefaults.Name = "btnGaugeDefaults"
        Me.btnGaugeDefaults.TabIndex = 82
        Me.btnGaugeDefaults.Text = "&Defaults"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.DarkGray
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(120, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 78
        Me.btnCancel.Text = "&Cancel"
        '
        'GaugeMin
        '
        Me.GaugeMin.Location = New System.Drawing.Point(424, 144)
        Me.GaugeMin.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.GaugeMin.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.GaugeMin.Name = "GaugeMin"
        Me.GaugeMin.Size = New System.Drawing.Size(48, 20)
        Me.GaugeMin.TabIndex = 69
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(264, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(256, 32)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "Gauge Details"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LowAlarm
        '
        Me.LowAlarm.Location = New System.Drawing.Point(424, 120)
        Me.LowAlarm.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.LowAlarm.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.LowAlarm.Name = "LowAlarm"
        Me.LowAlarm.Size = New System.Drawing.Size(48, 20)
        Me.LowAlarm.TabIndex = 73
        '
        'lblLowAlarm
        '
        Me.lblLowAlarm.ForeColor = System.Drawing.Color.White
        Me.lblLowAlarm.Location = New System.Drawing.Point(320, 120)
        Me.lblLowAlarm.Name = "lblLowAlarm"
        Me.lblLowAlarm.Size = New System.Drawing.Size(104, 20)
        Me.lblLowAlarm.TabIndex = 72
        Me.lblLowAlarm.Text = "Low Alarm Value:"
        Me.lblLowAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HighAlarm
        '
        Me.HighAlarm.Location = New System.Drawing.Point(424, 96)
        Me.HighAlarm.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.HighAlarm.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.HighAlarm.Name = "HighAlarm"
        Me.HighAlarm.Size = New System.Drawing.Size(48, 20)
        Me.HighAlarm.TabIndex = 71
        Me.ToolTip1.SetToolTip(Me.HighAlarm, "Modify EDM high value alarm here")
        '
        'lblHighAlarm
        '
        Me.lblHighAlarm.ForeColor = System.Drawing.Color.White
        Me.lblHighAlarm.Location = New System.Drawing.Point(328, 96)
        Me.lblHighAlarm.Name = "lblHighAlarm"
        Me.lblHighAlarm.Size = New System.Drawing.Size(96, 20)
        Me.lblHighAlarm.TabIndex = 70
        Me.lblHighAlarm.Text = "High Alarm Value:"
        Me.lblHighAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GaugeMax
        '
        Me.GaugeMax.Location = New System.Drawing.Point(424, 72)
        Me.GaugeMax.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.GaugeMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.GaugeMax.Name = "GaugeMax"
        Me.GaugeMax.Size = New System.Drawing.Size(48, 20)
        Me.GaugeMax.TabIndex = 68
        Me.GaugeMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(328, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Maximum Value:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(336, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Minimum Value:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblValue
        '
        Me.lblValue.BackColor = System.Drawing.Color.Black
        Me.lblValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue.ForeColor = System.Drawing.Color.White
        Me.lblValue.Location = New System.Drawing.Point(176, 232)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(88, 32)
        Me.lblValue.TabIndex = 39
        Me.lblValue.Text = "000.0"
        Me.lblValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BandCnt)
        Me.GroupBox1.Controls.Add(Me.Band2)
        Me.GroupBox1.Controls.Add(Me.Band3)
        Me.GroupBox1.Controls.Add(Me.Band4)
        Me.GroupBox1.Controls.Add(Me.Band5)
        Me.GroupBox1.Controls.Add(Me.Band1)
        Me.GroupBox1.Controls.Add(Me.lbl4)
        Me.GroupBox1.Controls.Add(Me.lbl3)
        Me.GroupBox1.Controls.Add(Me.lbl2)
        Me.GroupBox1.Controls.Add(Me.lbl1)
        Me.GroupBox1.Controls.Add(Me.lbl5)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 256)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Color Bands"
        '
        'BandCnt
        '
        Me.BandCnt.Location = New System.Drawing.Point(56, 16)
        Me.BandCnt.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.BandCnt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.BandCnt.Name = "BandCnt"
        Me.BandCnt.Size = New System.Drawing.Size(48, 20)
        Me.BandCnt.TabIndex = 67
        Me.BandCnt.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Band2
        '
        Me.Band2.ColorValue = System.Drawing.Color.Yellow
        Me.Band2.DecPlaces = CType(0, Byte)
        Me.Band2.HighOrLowLimit = False
        Me.Band2.Increment = 1
        Me.Band2.Location = New System.Drawing.Point(16, 184)
        Me.Band2.Maximum = 9999
        Me.Band2.Minimum = -9999
        Me.Band2.Name = "Band2"
        Me.Band2.SelectedColor = CType(194, Byte)
        Me.Band2.Size = New System.Drawing.Size(100, 21)
        Me.Band2.TabIndex = 61
        Me.Band2.Value = 10
        '
        'Band3
        '
        Me.Band3.ColorValue = System.Drawing.Color.Lime
        Me.Band3.DecPlaces = CType(0, Byte)
        Me.Band3.HighOrLowLimit = False
        Me.Band3.Increment = 1
        Me.Band3.Location = New System.Drawing.Point(16, 144)
        Me.Band3.Maximum = 9999
        Me.Band3.Minimum = -9999
        Me.Band3.Name = "Band3"
        Me.Band3.SelectedColor = CType(193, Byte)
        Me.Band3.Size = New System.Drawing.Size(100, 21)
        Me.Band3.TabIndex = 60
        Me.Band3.Value = 20
        '
        'Band4
        '
        Me.Band4.ColorValue = System.Drawing.Color.Yellow
        Me.Band4.DecPlaces = CType(0, Byte)
        Me.Band4.HighOrLowLimit = False
        Me.Band4.Increment = 1
        Me.Band4.Location = New System.Drawing.Point(16, 104)
        Me.Band4.Maximum = 9999
        Me.Band4.Minimum = -9999
        Me.Band4.Name = "Band4"
        Me.Band4.SelectedColor = CType(194, Byte)
        Me.Band4.Size = New System.Drawing.Size(100, 21)
        Me.Band4.TabIndex = 59
        Me.Band4.Value = 80
        '
        'Band5
        '
        Me.Band5.ColorValue = System.Drawing.Color.Red
        Me.Band5.DecPlaces = CType(0, Byte)
        Me.Band5.HighOrLowLimit = False
        Me.Band5.Increment = 1
        Me.Band5.Location = New System.Drawing.Point(16, 64)
        Me.Band5.Maximum = 9999
        Me.Band5.Minimum = -9999
        Me.Band5.Name = "Band5"
        Me.Band5.SelectedColor = CType(195, Byte)
        Me.Band5.Size = New System.Drawing.Size(100, 21)
        Me.Band5.TabIndex = 58
        Me.Band5.Value = 90
        '
        'Band1
        '
        Me.Band1.ColorValue = System.Drawing.Color.Red
        Me.Band1.DecPlaces = CType(0, Byte)
        Me.Band1.HighOrLowLimit = False
        Me.Band1.Increment = 1
        Me.Band1.Location = New System.Drawing.Point(16, 224)
        Me.Band1.Maximum = 9999
        Me.Band1.Minimum = -9999
        Me.Band1.Name = "Band1"
        Me.Band1.SelectedColor = CType(195, Byte)
        Me.Band1.Size = New System.Drawing.Size(100, 21)
        Me.Band1.TabIndex = 57
        Me.Band1.Value = 0
        '
        'lbl4
        '
        Me.lbl4.Location = New System.Drawing.Point(16, 88)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(88, 20)
        Me.lbl4.TabIndex = 64
        Me.lbl4.Text = "Start / Color"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.Location = New System.Drawing.Point(16, 128)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(88, 20)
        Me.lbl3.TabIndex = 65
        Me.lbl3.Text = "Start / Color"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(16, 168)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(88, 20)
        Me.lbl2.TabIndex = 66
        Me.lbl2.Text = "Start / Color"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(16, 208)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(88, 20)
        Me.lbl1.TabIndex = 62
        Me.lbl1.Text = "Start / Color"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5
        '
        Me.lbl5.Location = New System.Drawing.Point(16, 48)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(88, 20)
        Me.lbl5.TabIndex = 63
        Me.lbl5.Text = "Start / Color"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(16, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 20)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Bands:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Unzoom
        '
        Me.Unzoom.BackColor = System.Drawing.Color.DarkGray
        Me.Unzoom.ForeColor = System.Drawing.Color.Black
        Me.Unzoom.Location = New System.Drawing.Point(32, 272)
        Me.Unzoom.Name = "Unzoom"
        Me.Unzoom.TabIndex = 41
        Me.Unzoom.Text = "&Save"
        '
        'Gauge
        '
        Me.Gauge.ContainingControl = Me
        Me.Gauge.Location = New System.Drawing.Point(176, 32)
        Me.Gauge.Name = "Gauge"
        Me.Gauge.OcxState = CType(resources.GetObject("Gauge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Gauge.Size = New System.Drawing.Size(88, 208)
        Me.Gauge.TabIndex = 38
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(176, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 32)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "000.0"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VoltsPanel
        '
        Me.VoltsPanel.BackColor = System.Drawing.Color.Black
        Me.VoltsPanel.Controls.Add(Me.GroupBox5)
        Me.VoltsPanel.ForeColor = System.Drawing.Color.Black
        Me.VoltsPanel.Location = New System.Drawing.Point(312, 208)
        Me.VoltsPanel.Name = "VoltsPanel"
        Me.VoltsPanel.Size = New System.Drawing.Size(224, 100)
        Me.VoltsPanel.TabIndex = 86
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Black
        Me.GroupBox5.Controls.Add(Me.rb24Volt)
        Me.GroupBox5.Controls.Add(Me.rb12Volt)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox5.TabIndex = 84
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Main Bus Voltage"
        '
        'rb24Volt
        '
        Me.rb24Volt.Location = New System.Drawing.Point(104, 16)
        Me.rb24Volt.Name = "rb24Volt"
        Me.rb24Volt.Size = New System.Drawing.Size(48, 24)
        Me.rb24Volt.TabIndex = 7
        Me.rb24Volt.Text = "24 V"
        Me.ToolTip1.SetToolTip(Me.rb24Volt, "Select Engine Temperature Preference")
        '
        'rb12Volt
        '
        Me.rb12Volt.Checked = True
        Me.rb12Volt.Location = New System.Drawing.Point(32, 16)
        Me.rb12Volt.Name = "rb12Volt"
        Me.rb12Volt.Size = New System.Drawing.Size(48, 24)
        Me.rb12Volt.TabIndex = 6
        Me.rb12Volt.TabStop = True
        Me.rb12Volt.Text = "12 V"
        Me.ToolTip1.SetToolTip(Me.rb12Volt, "Select Engine Temperature Preference")
        '
        'OATPanel
        '
        Me.OATPanel.BackColor = System.Drawing.Color.Black
        Me.OATPanel.Controls.Add(Me.GroupBox4)
        Me.OATPanel.ForeColor = System.Drawing.Color.Black
        Me.OATPanel.Location = New System.Drawing.Point(312, 208)
        Me.OATPanel.Name = "OATPanel"
        Me.OATPanel.Size = New System.Drawing.Size(224, 100)
        Me.OATPanel.TabIndex = 84
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Black
        Me.GroupBox4.Controls.Add(Me.rbOAT_In_F)
        Me.GroupBox4.Controls.Add(Me.rbOAT_In_C)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(160, 48)
        Me.GroupBox4.TabIndex = 84
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Preferred Scale"
        '
        'rbOAT_In_F
        '
        Me.rbOAT_In_F.Location = New System.Drawing.Point(104, 16)
        Me.rbOAT_In_F.Name = "rbOAT_In_F"
        Me.rbOAT_In_F.Size = New System.Drawing.Size(40, 24)
        Me.rbOAT_In_F.TabIndex = 7
        Me.rbOAT_In_F.Text = "°F"
        Me.ToolTip1.SetToolTip(Me.rbOAT_In_F, "Select Engine Temperature Preference")
        '
        'rbOAT_In_C
        '
        Me.rbOAT_In_C.Checked = True
        Me.rbOAT_In_C.Location = New System.Drawing.Point(32, 16)
        Me.rbOAT_In_C.Name = "rbOAT_In_C"
        Me.rbOAT_In_C.Size = New System.Drawing.Size(40, 24)
        Me.rbOAT_In_C.TabIndex = 6
        Me.rbOAT_In_C.TabStop = True
        Me.rbOAT_In_C.Text = "°C"
        Me.ToolTip1.SetToolTip(Me.rbOAT_In_C, "Select Engine Temperature Preference")
        '
        'MAPZoom
        '
        Me.MAPZoom.BackColor = System.Drawing.Color.Black
        Me.MAPZoom.Controls.Add(Me.MapLoAlarm)
        Me.MAPZoom.Controls.Add(Me.lblMapLoAlarm)
        Me.MAPZoom.Controls.Add(Me.MapMin)
        Me.MAPZoom.Controls.Add(Me.lblMapMin)
        Me.MAPZoom.Controls.Add(Me.btnMAPDefaults)
        Me.MAPZoom.Controls.Add(Me.btnPreviewMAP)
        Me.MAPZoom.Controls.Add(Me.GroupBox3)
        Me.MAPZoom.Controls.Add(Me.btnMAPCancel)
        Me.MAPZoom.Controls.Add(Me.Label34)
        Me.MAPZoom.Controls.Add(Me.MapGauge)
        Me.MAPZoom.Controls.Add(Me.MapHiAlarm)
        Me.MAPZoom.Controls.Add(Me.Label4)
        Me.MAPZoom.Controls.Add(Me.MapMax)
        Me.MAPZoom.Controls.Add(Me.Label7)
        Me.MAPZoom.Controls.Add(Me.MapUnzoom)
        Me.MAPZoom.ForeColor = System.Drawing.Color.Black
        Me.MAPZoom.Location = New System.Drawing.Point(0, 0)
        Me.MAPZoom.Name = "MAPZoom"
        Me.MAPZoom.Size = New System.Drawing.Size(536, 304)
        Me.MAPZoom.TabIndex = 67
        '
        'MapLoAlarm
        '
        Me.MapLoAlarm.DecimalPlaces = 1
        Me.MapLoAlarm.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.MapLoAlarm.Location = New System.Drawing.Point(456, 152)
        Me.MapLoAlarm.Maximum = New Decimal(New Integer() {105, 0, 0, 0})
        Me.MapLoAlarm.Name = "MapLoAlarm"
        Me.MapLoAlarm.Size = New System.Drawing.Size(48, 20)
        Me.MapLoAlarm.TabIndex = 91
        Me.MapLoAlarm.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'lblMapLoAlarm
        '
        Me.lblMapLoAlarm.ForeColor = System.Drawing.Color.White
        Me.lblMapLoAlarm.Location = New System.Drawing.Point(360, 152)
        Me.lblMapLoAlarm.Name = "lblMapLoAlarm"
        Me.lblMapLoAlarm.Size = New System.Drawing.Size(96, 20)
        Me.lblMapLoAlarm.TabIndex = 90
        Me.lblMapLoAlarm.Text = "Low Value Alarm:"
        Me.lblMapLoAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MapMin
        '
        Me.MapMin.DecimalPlaces = 1
        Me.MapMin.Location = New System.Drawing.Point(456, 184)
        Me.MapMin.Maximum = New Decimal(New Integer() {105, 0, 0, 0})
        Me.MapMin.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.MapMin.Name = "MapMin"
        Me.MapMin.Size = New System.Drawing.Size(48, 20)
        Me.MapMin.TabIndex = 89
        Me.MapMin.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblMapMin
        '
        Me.lblMapMin.ForeColor = System.Drawing.Color.White
        Me.lblMapMin.Location = New System.Drawing.Point(360, 184)
        Me.lblMapMin.Name = "lblMapMin"
        Me.lblMapMin.Size = New System.Drawing.Size(96, 20)
        Me.lblMapMin.TabIndex = 88
        Me.lblMapMin.Text = "Minimum Value:"
        Me.lblMapMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnMAPDefaults
        '
        Me.btnMAPDefaults.BackColor = System.Drawing.Color.DarkGray
        Me.btnMAPDefaults.Location = New System.Drawing.Point(200, 272)
        Me.btnMAPDefaults.Name = "btnMAPDefaults"
        Me.btnMAPDefaults.TabIndex = 87
        Me.btnMAPDefaults.Text = "&Defaults"
        '
        'btnPreviewMAP
        '
        Me.btnPreviewMAP.BackColor = System.Drawing.Color.Silver
        Me.btnPreviewMAP.Location = New System.Drawing.Point(384, 216)
        Me.btnPreviewMAP.Name = "btnPreviewMAP"
        Me.btnPreviewMAP.Size = New System.Drawing.Size(120, 23)
        Me.btnPreviewMAP.TabIndex = 86
        Me.btnPreviewMAP.Text = "Preview Changes"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Black
        Me.GroupBox3.Controls.Add(Me.MAPBand5)
        Me.GroupBox3.Controls.Add(Me.lblMapBand5)
        Me.GroupBox3.Controls.Add(Me.MAPBand4)
        Me.GroupBox3.Controls.Add(Me.lblMapBand4)
        Me.GroupBox3.Controls.Add(Me.MapBandCnt)
        Me.GroupBox3.Controls.Add(Me.MAPBand2)
        Me.GroupBox3.Controls.Add(Me.MAPBand3)
        Me.GroupBox3.Controls.Add(Me.MAPBand1)
        Me.GroupBox3.Controls.Add(Me.lblMapBand3)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(120, 256)
        Me.GroupBox3.TabIndex = 78
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Color Bands"
        '
        'MAPBand5
        '
        Me.MAPBand5.ColorValue = System.Drawing.Color.Red
        Me.MAPBand5.DecPlaces = CType(1, Byte)
        Me.MAPBand5.Enabled = False
        Me.MAPBand5.HighOrLowLimit = True
        Me.MAPBand5.Increment = 0.5
        Me.MAPBand5.Location = New System.Drawing.Point(8, 64)
        Me.MAPBand5.Maximum = 60
        Me.MAPBand5.Minimum = 0
        Me.MAPBand5.Name = "MAPBand5"
        Me.MAPBand5.SelectedColor = CType(195, Byte)
        Me.MAPBand5.Size = New System.Drawing.Size(100, 21)
        Me.MAPBand5.TabIndex = 71
        Me.MAPBand5.Value = 60
        Me.MAPBand5.Visible = False
        '
        'lblMapBand5
        '
        Me.lblMapBand5.Location = New System.Drawing.Point(8, 48)
        Me.lblMapBand5.Name = "lblMapBand5"
        Me.lblMapBand5.Size = New System.Drawing.Size(88, 20)
        Me.lblMapBand5.TabIndex = 72
        Me.lblMapBand5.Text = "Start / Color"
        Me.lblMapBand5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMapBand5.Visible = False
        '
        'MAPBand4
        '
        Me.MAPBand4.ColorValue = System.Drawing.Color.Red
        Me.MAPBand4.DecPlaces = CType(1, Byte)
        Me.MAPBand4.Enabled = False
        Me.MAPBand4.HighOrLowLimit = True
        Me.MAPBand4.Increment = 0.5
        Me.MAPBand4.Location = New System.Drawing.Point(8, 104)
        Me.MAPBand4.Maximum = 60
        Me.MAPBand4.Minimum = 0
        Me.MAPBand4.Name = "MAPBand4"
        Me.MAPBand4.SelectedColor = CType(195, Byte)
        Me.MAPBand4.Size = New System.Drawing.Size(100, 21)
        Me.MAPBand4.TabIndex = 69
        Me.MAPBand4.Value = 60
        Me.MAPBand4.Visible = False
        '
        'lblMapBand4
        '
        Me.lblMapBand4.Location = New System.Drawing.Point(8, 88)
        Me.lblMapBand4.Name = "lblMapBand4"
        Me.lblMapBand4.Size = New System.Drawing.Size(88, 20)
        Me.lblMapBand4.TabIndex = 70
        Me.lblMapBand4.Text = "Start / Color"
        Me.lblMapBand4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMapBand4.Visible = False
        '
        'MapBandCnt
        '
        Me.MapBandCnt.Location = New System.Drawing.Point(48, 16)
        Me.MapBandCnt.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.MapBandCnt.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.MapBandCnt.Name = "MapBandCnt"
        Me.MapBandCnt.Size = New System.Drawing.Size(48, 20)
        Me.MapBandCnt.TabIndex = 67
        Me.MapBandCnt.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'MAPBand2
        '
        Me.MAPBand2.ColorValue = System.Drawing.Color.Yellow
        Me.MAPBand2.DecPlaces = CType(1, Byte)
        Me.MAPBand2.HighOrLowLimit = False
        Me.MAPBand2.Increment = 0.5
        Me.MAPBand2.Location = New System.Drawing.Point(8, 184)
        Me.MAPBand2.Maximum = 100
        Me.MAPBand2.Minimum = 0
        Me.MAPBand2.Name = "MAPBand2"
        Me.MAPBand2.SelectedColor = CType(194, Byte)
        Me.MAPBand2.Size = New System.Drawing.Size(100, 21)
        Me.MAPBand2.TabIndex = 61
        Me.MAPBand2.Value = 60
        '
        'MAPBand3
        '
        Me.MAPBand3.ColorValue = System.Drawing.Color.Red
        Me.MAPBand3.DecPlaces = CType(1, Byte)
        Me.MAPBand3.Enabled = False
        Me.MAPBand3.HighOrLowLimit = True
        Me.MAPBand3.Increment = 0.5
        Me.MAPBand3.Location = New System.Drawing.Point(8, 144)
        Me.MAPBand3.Maximum = 60
        Me.MAPBand3.Minimum = 0
        Me.MAPBand3.Name = "MAPBand3"
        Me.MAPBand3.SelectedColor = CType(195, Byte)
        Me.MAPBand3.Size = New System.Drawing.Size(100, 21)
        Me.MAPBand3.TabIndex = 60
        Me.MAPBand3.Value = 60
        '
        'MAPBand1
        '
        Me.MAPBand1.ColorValue = System.Drawing.Color.Lime
        Me.MAPBand1.DecPlaces = CType(1, Byte)
        Me.MAPBand1.HighOrLowLimit = False
        Me.MAPBand1.Increment = 0.5
        Me.MAPBand1.Location = New System.Drawing.Point(8, 224)
        Me.MAPBand1.Maximum = 60
        Me.MAPBand1.Minimum = 0
        Me.MAPBand1.Name = "MAPBand1"
        Me.MAPBand1.SelectedColor = CType(193, Byte)
        Me.MAPBand1.Size = New System.Drawing.Size(100, 21)
        Me.MAPBand1.TabIndex = 57
        Me.MAPBand1.Value = 0
        '
        'lblMapBand3
        '
        Me.lblMapBand3.Location = New System.Drawing.Point(8, 128)
        Me.lblMapBand3.Name = "lblMapBand3"
        Me.lblMapBand3.Size = New System.Drawing.Size(88, 20)
        Me.lblMapBand3.TabIndex = 65
        Me.lblMapBand3.Text = "Start / Color"
        Me.lblMapBand3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 168)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(88, 20)
        Me.Label33.TabIndex = 66
        Me.Label33.Text = "Start / Color"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 208)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(88, 20)
        Me.Label36.TabIndex = 62
        Me.Label36.Text = "Start / Color"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(8, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(40, 20)
        Me.Label37.TabIndex = 68
        Me.Label37.Text = "Bands:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnMAPCancel
        '
        Me.btnMAPCancel.BackColor = System.Drawing.Color.DarkGray
        Me.btnMAPCancel.ForeColor = System.Drawing.Color.Black
        Me.btnMAPCancel.Location = New System.Drawing.Point(112, 272)
        Me.btnMAPCancel.Name = "btnMAPCancel"
        Me.btnMAPCancel.TabIndex = 77
        Me.btnMAPCancel.Text = "&Cancel"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(200, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(256, 32)
        Me.Label34.TabIndex = 76
        Me.Label34.Text = "MAP Gauge Details"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MapGauge
        '
        Me.MapGauge.ContainingControl = Me
        Me.MapGauge.Location = New System.Drawing.Point(144, 80)
        Me.MapGauge.Name = "MapGauge"
        Me.MapGauge.OcxState = CType(resources.GetObject("MapGauge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MapGauge.Size = New System.Drawing.Size(200, 168)
        Me.MapGauge.TabIndex = 73
        '
        'MapHiAlarm
        '
        Me.MapHiAlarm.DecimalPlaces = 1
        Me.MapHiAlarm.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.MapHiAlarm.Location = New System.Drawing.Point(456, 120)
        Me.MapHiAlarm.Maximum = New Decimal(New Integer() {105, 0, 0, 0})
        Me.MapHiAlarm.Name = "MapHiAlarm"
        Me.MapHiAlarm.Size = New System.Drawing.Size(48, 20)
        Me.MapHiAlarm.TabIndex = 72
        Me.MapHiAlarm.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(360, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 20)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "High Value Alarm:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MapMax
        '
        Me.MapMax.DecimalPlaces = 1
        Me.MapMax.Location = New System.Drawing.Point(456, 88)
        Me.MapMax.Maximum = New Decimal(New Integer() {105, 0, 0, 0})
        Me.MapMax.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.MapMax.Name = "MapMax"
        Me.MapMax.Size = New System.Drawing.Size(48, 20)
        Me.MapMax.TabIndex = 69
        Me.MapMax.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(360, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 20)
        Me.Label7.TabIndex = 68
        Me.Label7.Text = "Maximum Value:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MapUnzoom
        '
        Me.MapUnzoom.BackColor = System.Drawing.Color.DarkGray
        Me.MapUnzoom.ForeColor = System.Drawing.Color.Black
        Me.MapUnzoom.Location = New System.Drawing.Point(24, 272)
        Me.MapUnzoom.Name = "MapUnzoom"
        Me.MapUnzoom.TabIndex = 41
        Me.MapUnzoom.Text = "&Save"
        '
        'RPMHiAlarm
        '
        Me.RPMHiAlarm.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.RPMHiAlarm.Location = New System.Drawing.Point(448, 120)
        Me.RPMHiAlarm.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.RPMHiAlarm.Name = "RPMHiAlarm"
        Me.RPMHiAlarm.Size = New System.Drawing.Size(48, 20)
        Me.RPMHiAlarm.TabIndex = 72
        Me.RPMHiAlarm.Value = New Decimal(New Integer() {2700, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(352, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 20)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "High Value Alarm:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RPMMax
        '
        Me.RPMMax.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.RPMMax.Location = New System.Drawing.Point(448, 88)
        Me.RPMMax.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.RPMMax.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RPMMax.Name = "RPMMax"
        Me.RPMMax.Size = New System.Drawing.Size(48, 20)
        Me.RPMMax.TabIndex = 69
        Me.RPMMax.Value = New Decimal(New Integer() {2800, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(352, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 20)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "Maximum Value:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RPMGauge
        '
        Me.RPMGauge.BackColor = System.Drawing.Color.Black
        Me.RPMGauge.ContainingControl = Me
        Me.RPMGauge.ForeColor = System.Drawing.Color.Black
        Me.RPMGauge.Location = New System.Drawing.Point(144, 24)
        Me.RPMGauge.Name = "RPMGauge"
        Me.RPMGauge.OcxState = CType(resources.GetObject("RPMGauge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RPMGauge.Size = New System.Drawing.Size(200, 168)
        Me.RPMGauge.TabIndex = 66
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Black
        Me.GroupBox2.Controls.Add(Me.RPMBand5)
        Me.GroupBox2.Controls.Add(Me.lblRPMBand5)
        Me.GroupBox2.Controls.Add(Me.RPMBand4)
        Me.GroupBox2.Controls.Add(Me.lblRPMBand4)
        Me.GroupBox2.Controls.Add(Me.RPMBandCnt)
        Me.GroupBox2.Controls.Add(Me.RPMBand2)
        Me.GroupBox2.Controls.Add(Me.RPMBand3)
        Me.GroupBox2.Controls.Add(Me.RPMBand1)
        Me.GroupBox2.Controls.Add(Me.lblRPMBand3)
        Me.GroupBox2.Controls.Add(Me.lblRPMBand2)
        Me.GroupBox2.Controls.Add(Me.lblRPMBand1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 256)
        Me.GroupBox2.TabIndex = 65
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Color Bands"
        '
        'RPMBand5
        '
        Me.RPMBand5.ColorValue = System.Drawing.Color.Red
        Me.RPMBand5.DecPlaces = CType(0, Byte)
        Me.RPMBand5.Enabled = False
        Me.RPMBand5.HighOrLowLimit = True
        Me.RPMBand5.Increment = 10
        Me.RPMBand5.Location = New System.Drawing.Point(8, 64)
        Me.RPMBand5.Maximum = 4000
        Me.RPMBand5.Minimum = 0
        Me.RPMBand5.Name = "RPMBand5"
        Me.RPMBand5.SelectedColor = CType(195, Byte)
        Me.RPMBand5.Size = New System.Drawing.Size(100, 21)
        Me.RPMBand5.TabIndex = 71
        Me.RPMBand5.Value = 2700
        Me.RPMBand5.Visible = False
        '
        'lblRPMBand5
        '
        Me.lblRPMBand5.Location = New System.Drawing.Point(8, 48)
        Me.lblRPMBand5.Name = "lblRPMBand5"
        Me.lblRPMBand5.Size = New System.Drawing.Size(88, 20)
        Me.lblRPMBand5.TabIndex = 72
        Me.lblRPMBand5.Text = "Start / Color"
        Me.lblRPMBand5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRPMBand5.Visible = False
        '
        'RPMBand4
        '
        Me.RPMBand4.ColorValue = System.Drawing.Color.Red
        Me.RPMBand4.DecPlaces = CType(0, Byte)
        Me.RPMBand4.Enabled = False
        Me.RPMBand4.HighOrLowLimit = True
        Me.RPMBand4.Increment = 10
        Me.RPMBand4.Location = New System.Drawing.Point(8, 104)
        Me.RPMBand4.Maximum = 4000
        Me.RPMBand4.Minimum = 0
        Me.RPMBand4.Name = "RPMBand4"
        Me.RPMBand4.SelectedColor = CType(195, Byte)
        Me.RPMBand4.Size = New System.Drawing.Size(100, 21)
        Me.RPMBand4.TabIndex = 69
        Me.RPMBand4.Value = 2700
        Me.RPMBand4.Visible = False
        '
        'lblRPMBand4
        '
        Me.lblRPMBand4.Location = New System.Drawing.Point(8, 88)
        Me.lblRPMBand4.Name = "lblRPMBand4"
        Me.lblRPMBand4.Size = New System.Drawing.Size(88, 20)
        Me.lblRPMBand4.TabIndex = 70
        Me.lblRPMBand4.Text = "Start / Color"
        Me.lblRPMBand4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRPMBand4.Visible = False
        '
        'RPMBandCnt
        '
        Me.RPMBandCnt.Location = New System.Drawing.Point(48, 16)
        Me.RPMBandCnt.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.RPMBandCnt.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.RPMBandCnt.Name = "RPMBandCnt"
        Me.RPMBandCnt.Size = New System.Drawing.Size(48, 20)
        Me.RPMBandCnt.TabIndex = 67
        Me.RPMBandCnt.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'RPMBand2
        '
        Me.RPMBand2.ColorValue = System.Drawing.Color.Yellow
        Me.RPMBand2.DecPlaces = CType(0, Byte)
        Me.RPMBand2.HighOrLowLimit = False
        Me.RPMBand2.Increment = 10
        Me.RPMBand2.Location = New System.Drawing.Point(8, 184)
        Me.RPMBand2.Maximum = 4000
        Me.RPMBand2.Minimum = 0
        Me.RPMBand2.Name = "RPMBand2"
        Me.RPMBand2.SelectedColor = CType(194, Byte)
        Me.RPMBand2.Size = New System.Drawing.Size(100, 21)
        Me.RPMBand2.TabIndex = 61
        Me.RPMBand2.Value = 2650
        '
        'RPMBand3
        '
        Me.RPMBand3.ColorValue = System.Drawing.Color.Red
        Me.RPMBand3.DecPlaces = CType(0, Byte)
        Me.RPMBand3.Enabled = False
        Me.RPMBand3.HighOrLowLimit = True
        Me.RPMBand3.Increment = 10
        Me.RPMBand3.Location = New System.Drawing.Point(8, 144)
        Me.RPMBand3.Maximum = 4000
        Me.RPMBand3.Minimum = 0
        Me.RPMBand3.Name = "RPMBand3"
        Me.RPMBand3.SelectedColor = CType(195, Byte)
        Me.RPMBand3.Size = New System.Drawing.Size(100, 21)
        Me.RPMBand3.TabIndex = 60
        Me.RPMBand3.Value = 2700
        '
        'RPMBand1
        '
        Me.RPMBand1.ColorValue = System.Drawing.Color.Lime
        Me.RPMBand1.DecPlaces = CType(0, Byte)
        Me.RPMBand1.HighOrLowLimit = False
        Me.RPMBand1.Increment = 100
        Me.RPMBand1.Location = New System.Drawing.Point(8, 224)
        Me.RPMBand1.Maximum = 4000
        Me.RPMBand1.Minimum = 0
        Me.RPMBand1.Name = "RPMBand1"
        Me.RPMBand1.SelectedColor = CType(193, Byte)
        Me.RPMBand1.Size = New System.Drawing.Size(100, 21)
        Me.RPMBand1.TabIndex = 57
        Me.RPMBand1.Value = 0
        '
        'lblRPMBand3
        '
        Me.lblRPMBand3.Location = New System.Drawing.Point(8, 128)
        Me.lblRPMBand3.Name = "lblRPMBand3"
        Me.lblRPMBand3.Size = New System.Drawing.Size(88, 20)
        Me.lblRPMBand3.TabIndex = 65
        Me.lblRPMBand3.Text = "Start / Color"
        Me.lblRPMBand3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRPMBand2
        '
        Me.lblRPMBand2.Location = New System.Drawing.Point(8, 168)
        Me.lblRPMBand2.Name = "lblRPMBand2"
        Me.lblRPMBand2.Size = New System.Drawing.Size(88, 20)
        Me.lblRPMBand2.TabIndex = 66
        Me.lblRPMBand2.Text = "Start / Color"
        Me.lblRPMBand2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRPMBand1
        '
        Me.lblRPMBand1.Location = New System.Drawing.Point(8, 208)
        Me.lblRPMBand1.Name = "lblRPMBand1"
        Me.lblRPMBand1.Size = New System.Drawing.Size(88, 20)
        Me.lblRPMBand1.TabIndex = 62
        Me.lblRPMBand1.Text = "Start / Color"
        Me.lblRPMBand1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 20)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "Bands:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RPMUnzoom
        '
        Me.RPMUnzoom.BackColor = System.Drawing.Color.DarkGray
        Me.RPMUnzoom.ForeColor = System.Drawing.Color.Black
        Me.RPMUnzoom.Location = New System.Drawing.Point(24, 272)
        Me.RPMUnzoom.Name = "RPMUnzoom"
        Me.RPMUnzoom.TabIndex = 41
        Me.RPMUnzoom.Text = "&Save"
        '
        'RPMZoom
        '
        Me.RPMZoom.BackColor = System.Drawing.Color.Black
        Me.RPMZoom.Controls.Add(Me.RPMRYG)
        Me.RPMZoom.Controls.Add(Me.RPMRGRG)
        Me.RPMZoom.Controls.Add(Me.RPMRYGRG)
        Me.RPMZoom.Controls.Add(Me.RPMRG)
        Me.RPMZoom.Controls.Add(Me.btnDefaultRPM)
        Me.RPMZoom.Controls.Add(Me.btnPreviewRPM)
        Me.RPMZoom.Controls.Add(Me.btnRPMCancel)
        Me.RPMZoom.Controls.Add(Me.Label35)
        Me.RPMZoom.Controls.Add(Me.RPMHiAlarm)
        Me.RPMZoom.Controls.Add(Me.Label5)
        Me.RPMZoom.Controls.Add(Me.RPMMax)
        Me.RPMZoom.Controls.Add(Me.Label6)
        Me.RPMZoom.Controls.Add(Me.RPMGauge)
        Me.RPMZoom.Controls.Add(Me.GroupBox2)
        Me.RPMZoom.Controls.Add(Me.RPMUnzoom)
        Me.RPMZoom.ForeColor = System.Drawing.Color.Black
        Me.RPMZoom.Location = New System.Drawing.Point(0, 0)
        Me.RPMZoom.Name = "RPMZoom"
        Me.RPMZoom.Size = New System.Drawing.Size(536, 304)
        Me.RPMZoom.TabIndex = 66
        '
        'RPMRYG
        '
        Me.RPMRYG.ForeColor = System.Drawing.Color.White
        Me.RPMRYG.Location = New System.Drawing.Point(320, 224)
        Me.RPMRYG.Name = "RPMRYG"
        Me.RPMRYG.Size = New System.Drawing.Size(216, 24)
        Me.RPMRYG.TabIndex = 92
        Me.RPMRYG.Text = "Redline w/ caution band"
        '
        'RPMRGRG
        '
        Me.RPMRGRG.ForeColor = System.Drawing.Color.White
        Me.RPMRGRG.Location = New System.Drawing.Point(320, 248)
        Me.RPMRGRG.Name = "RPMRGRG"
        Me.RPMRGRG.Size = New System.Drawing.Size(216, 24)
        Me.RPMRGRG.TabIndex = 91
        Me.RPMRGRG.Text = "Redline w/ RPM to avoid"
        '
        'RPMRYGRG
        '
        Me.RPMRYGRG.ForeColor = System.Drawing.Color.White
        Me.RPMRYGRG.Location = New System.Drawing.Point(320, 272)
        Me.RPMRYGRG.Name = "RPMRYGRG"
        Me.RPMRYGRG.Size = New System.Drawing.Size(216, 24)
        Me.RPMRYGRG.TabIndex = 90
        Me.RPMRYGRG.Text = "Redline w/ caution and RPM to avoid"
        '
        'RPMRG
        '
        Me.RPMRG.ForeColor = System.Drawing.Color.White
        Me.RPMRG.Location = New System.Drawing.Point(320, 200)
        Me.RPMRG.Name = "RPMRG"
        Me.RPMRG.Size = New System.Drawing.Size(216, 24)
        Me.RPMRG.TabIndex = 89
        Me.RPMRG.Text = "Redline only"
        '
        'btnDefaultRPM
        '
        Me.btnDefaultRPM.BackColor = System.Drawing.Color.DarkGray
        Me.btnDefaultRPM.Location = New System.Drawing.Point(200, 272)
        Me.btnDefaultRPM.Name = "btnDefaultRPM"
        Me.btnDefaultRPM.TabIndex = 88
        Me.btnDefaultRPM.Text = "&Defaults"
        '
        'btnPreviewRPM
        '
        Me.btnPreviewRPM.BackColor = System.Drawing.Color.DarkGray
        Me.btnPreviewRPM.Location = New System.Drawing.Point(376, 152)
        Me.btnPreviewRPM.Name = "btnPreviewRPM"
        Me.btnPreviewRPM.Size = New System.Drawing.Size(120, 23)
        Me.btnPreviewRPM.TabIndex = 87
        Me.btnPreviewRPM.Text = "Preview Changes"
        '
        'btnRPMCancel
        '
        Me.btnRPMCancel.BackColor = System.Drawing.Color.DarkGray
        Me.btnRPMCancel.ForeColor = System.Drawing.Color.Black
        Me.btnRPMCancel.Location = New System.Drawing.Point(112, 272)
        Me.btnRPMCancel.Name = "btnRPMCancel"
        Me.btnRPMCancel.TabIndex = 78
        Me.btnRPMCancel.Text = "&Cancel"
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(200, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(256, 32)
        Me.Label35.TabIndex = 75
        Me.Label35.Text = "RPM Gauge Details"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TurbineArray
        '
        Me.TurbineArray.BackColor = System.Drawing.Color.Black
        Me.TurbineArray.Controls.Add(Me.lbTGauges)
        Me.TurbineArray.Controls.Add(Me.Label32)
        Me.TurbineArray.Controls.Add(Me.RichTextBox2)
        Me.TurbineArray.Controls.Add(Me.lblOATGauge)
        Me.TurbineArray.Controls.Add(Me.Panel3)
        Me.TurbineArray.Controls.Add(Me.TG10Val)
        Me.TurbineArray.Controls.Add(Me.TG09Val)
        Me.TurbineArray.Controls.Add(Me.TG08Val)
        Me.TurbineArray.Controls.Add(Me.TG07Val)
        Me.TurbineArray.Controls.Add(Me.TG11Val)
        Me.TurbineArray.Controls.Add(Me.TG10)
        Me.TurbineArray.Controls.Add(Me.TG09)
        Me.TurbineArray.Controls.Add(Me.TG08)
        Me.TurbineArray.Controls.Add(Me.TG07)
        Me.TurbineArray.Controls.Add(Me.TG11)
        Me.TurbineArray.Controls.Add(Me.btnTurbineDefaults)
        Me.TurbineArray.Controls.Add(Me.TG05Val)
        Me.TurbineArray.Controls.Add(Me.TG06Val)
        Me.TurbineArray.Controls.Add(Me.TG03Val)
        Me.TurbineArray.Controls.Add(Me.TG02Val)
        Me.TurbineArray.Controls.Add(Me.TG01Val)
        Me.TurbineArray.Controls.Add(Me.TG00Val)
        Me.TurbineArray.Controls.Add(Me.TG04Val)
        Me.TurbineArray.Controls.Add(Me.TG03)
        Me.TurbineArray.Controls.Add(Me.TG02)
        Me.TurbineArray.Controls.Add(Me.TG06)
        Me.TurbineArray.Controls.Add(Me.TG01)
        Me.TurbineArray.Controls.Add(Me.TG05)
        Me.TurbineArray.Controls.Add(Me.TG00)
        Me.TurbineArray.Controls.Add(Me.TG04)
        Me.TurbineArray.Location = New System.Drawing.Point(0, 0)
        Me.TurbineArray.Name = "TurbineArray"
        Me.TurbineArray.Size = New System.Drawing.Size(536, 304)
        Me.TurbineArray.TabIndex = 68
        '
        'lbTGauges
        '
        Me.lbTGauges.BackColor = System.Drawing.SystemColors.Window
        Me.lbTGauges.Location = New System.Drawing.Point(312, 40)
        Me.lbTGauges.Name = "lbTGauges"
        Me.lbTGauges.Size = New System.Drawing.Size(72, 251)
        Me.lbTGauges.Sorted = True
        Me.lbTGauges.TabIndex = 106
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(336, 8)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(168, 23)
        Me.Label32.TabIndex = 105
        Me.Label32.Text = "Turbine Gauges"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(384, 40)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(144, 251)
        Me.RichTextBox2.TabIndex = 104
        Me.RichTextBox2.Text = "The EDM900 family of products allow the pilot to decide where values are displayed on the EDM" & _
        " display." & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "To add a value to a display:" & Global.Microsoft.VisualBasic.ChrW(10) & "1. Select the" & _
        " value from the list" & Global.Microsoft.VisualBasic.ChrW(10) & "2. Click on the desired gauge position" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Values r" & _
        "eplaced in the EDM display will be returned to the list of available values to " & _
        "be added to the display." & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Double click on any gauge to " & _
        "modify the gauge details (colors, alarm triggers, etc)."
        '
        'lblOATGauge
        '
        Me.lblOATGauge.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOATGauge.ForeColor = System.Drawing.Color.LightBlue
        Me.lblOATGauge.Location = New System.Drawing.Point(216, 216)
        Me.lblOATGauge.Name = "lblOATGauge"
        Me.lblOATGauge.TabIndex = 103
        Me.lblOATGauge.Text = "OAT 0 °F"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Location = New System.Drawing.Point(8, 208)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(144, 88)
        Me.Panel3.TabIndex = 102
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(20, 32)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(104, 23)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Fuel Data"
        '
        'TG10Val
        '
        Me.TG10Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG10Val.ForeColor = System.Drawing.Color.White
        Me.TG10Val.Location = New System.Drawing.Point(216, 184)
        Me.TG10Val.Name = "TG10Val"
        Me.TG10Val.Size = New System.Drawing.Size(48, 16)
        Me.TG10Val.TabIndex = 99
        Me.TG10Val.Text = "00.0"
        Me.TG10Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG09Val
        '
        Me.TG09Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG09Val.ForeColor = System.Drawing.Color.White
        Me.TG09Val.Location = New System.Drawing.Point(164, 184)
        Me.TG09Val.Name = "TG09Val"
        Me.TG09Val.Size = New System.Drawing.Size(48, 16)
        Me.TG09Val.TabIndex = 98
        Me.TG09Val.Text = "00.0"
        Me.TG09Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG08Val
        '
        Me.TG08Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG08Val.ForeColor = System.Drawing.Color.White
        Me.TG08Val.Location = New System.Drawing.Point(112, 184)
        Me.TG08Val.Name = "TG08Val"
        Me.TG08Val.Size = New System.Drawing.Size(48, 16)
        Me.TG08Val.TabIndex = 97
        Me.TG08Val.Text = "00.0"
        Me.TG08Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG07Val
        '
        Me.TG07Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG07Val.ForeColor = System.Drawing.Color.White
        Me.TG07Val.Location = New System.Drawing.Point(60, 184)
        Me.TG07Val.Name = "TG07Val"
        Me.TG07Val.Size = New System.Drawing.Size(48, 16)
        Me.TG07Val.TabIndex = 96
        Me.TG07Val.Text = "00.0"
        Me.TG07Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG11Val
        '
        Me.TG11Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG11Val.ForeColor = System.Drawing.Color.White
        Me.TG11Val.Location = New System.Drawing.Point(268, 184)
        Me.TG11Val.Name = "TG11Val"
        Me.TG11Val.Size = New System.Drawing.Size(48, 16)
        Me.TG11Val.TabIndex = 95
        Me.TG11Val.Text = "00.0"
        Me.TG11Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG10
        '
        Me.TG10.ContainingControl = Me
        Me.TG10.Location = New System.Drawing.Point(208, 105)
        Me.TG10.Name = "TG10"
        Me.TG10.OcxState = CType(resources.GetObject("TG10.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG10.Size = New System.Drawing.Size(48, 86)
        Me.TG10.TabIndex = 94
        Me.TG10.Tag = "10"
        '
        'TG09
        '
        Me.TG09.ContainingControl = Me
        Me.TG09.Location = New System.Drawing.Point(156, 105)
        Me.TG09.Name = "TG09"
        Me.TG09.OcxState = CType(resources.GetObject("TG09.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG09.Size = New System.Drawing.Size(48, 86)
        Me.TG09.TabIndex = 93
        Me.TG09.Tag = "9"
        '
        'TG08
        '
        Me.TG08.ContainingControl = Me
        Me.TG08.Location = New System.Drawing.Point(104, 105)
        Me.TG08.Name = "TG08"
        Me.TG08.OcxState = CType(resources.GetObject("TG08.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG08.Size = New System.Drawing.Size(48, 86)
        Me.TG08.TabIndex = 91
        Me.TG08.Tag = "8"
        '
        'TG07
        '
        Me.TG07.ContainingControl = Me
        Me.TG07.Location = New System.Drawing.Point(52, 105)
        Me.TG07.Name = "TG07"
        Me.TG07.OcxState = CType(resources.GetObject("TG07.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG07.Size = New System.Drawing.Size(48, 86)
        Me.TG07.TabIndex = 89
        Me.TG07.Tag = "7"
        '
        'TG11
        '
        Me.TG11.AllowDrop = True
        Me.TG11.ContainingControl = Me
        Me.TG11.Location = New System.Drawing.Point(260, 105)
        Me.TG11.Name = "TG11"
        Me.TG11.OcxState = CType(resources.GetObject("TG11.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG11.Size = New System.Drawing.Size(48, 86)
        Me.TG11.TabIndex = 88
        Me.TG11.Tag = "11"
        '
        'btnTurbineDefaults
        '
        Me.btnTurbineDefaults.BackColor = System.Drawing.Color.DarkGray
        Me.btnTurbineDefaults.ForeColor = System.Drawing.Color.Black
        Me.btnTurbineDefaults.Location = New System.Drawing.Point(224, 272)
        Me.btnTurbineDefaults.Name = "btnTurbineDefaults"
        Me.btnTurbineDefaults.TabIndex = 87
        Me.btnTurbineDefaults.Text = "Defaults"
        '
        'TG05Val
        '
        Me.TG05Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG05Val.ForeColor = System.Drawing.Color.White
        Me.TG05Val.Location = New System.Drawing.Point(268, 82)
        Me.TG05Val.Name = "TG05Val"
        Me.TG05Val.Size = New System.Drawing.Size(48, 16)
        Me.TG05Val.TabIndex = 84
        Me.TG05Val.Text = "00.0"
        Me.TG05Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG06Val
        '
        Me.TG06Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG06Val.ForeColor = System.Drawing.Color.White
        Me.TG06Val.Location = New System.Drawing.Point(8, 184)
        Me.TG06Val.Name = "TG06Val"
        Me.TG06Val.Size = New System.Drawing.Size(48, 16)
        Me.TG06Val.TabIndex = 83
        Me.TG06Val.Text = "00.0"
        Me.TG06Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG03Val
        '
        Me.TG03Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG03Val.ForeColor = System.Drawing.Color.White
        Me.TG03Val.Location = New System.Drawing.Point(164, 82)
        Me.TG03Val.Name = "TG03Val"
        Me.TG03Val.Size = New System.Drawing.Size(48, 16)
        Me.TG03Val.TabIndex = 82
        Me.TG03Val.Text = "00.0"
        Me.TG03Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG02Val
        '
        Me.TG02Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG02Val.ForeColor = System.Drawing.Color.White
        Me.TG02Val.Location = New System.Drawing.Point(112, 82)
        Me.TG02Val.Name = "TG02Val"
        Me.TG02Val.Size = New System.Drawing.Size(48, 16)
        Me.TG02Val.TabIndex = 79
        Me.TG02Val.Text = "00.0"
        Me.TG02Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG01Val
        '
        Me.TG01Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG01Val.ForeColor = System.Drawing.Color.White
        Me.TG01Val.Location = New System.Drawing.Point(60, 82)
        Me.TG01Val.Name = "TG01Val"
        Me.TG01Val.Size = New System.Drawing.Size(48, 16)
        Me.TG01Val.TabIndex = 78
        Me.TG01Val.Text = "00.0"
        Me.TG01Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG00Val
        '
        Me.TG00Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG00Val.ForeColor = System.Drawing.Color.White
        Me.TG00Val.Location = New System.Drawing.Point(8, 82)
        Me.TG00Val.Name = "TG00Val"
        Me.TG00Val.Size = New System.Drawing.Size(48, 16)
        Me.TG00Val.TabIndex = 77
        Me.TG00Val.Text = "00.0"
        Me.TG00Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG04Val
        '
        Me.TG04Val.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TG04Val.ForeColor = System.Drawing.Color.White
        Me.TG04Val.Location = New System.Drawing.Point(216, 82)
        Me.TG04Val.Name = "TG04Val"
        Me.TG04Val.Size = New System.Drawing.Size(48, 16)
        Me.TG04Val.TabIndex = 76
        Me.TG04Val.Text = "00.0"
        Me.TG04Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TG03
        '
        Me.TG03.ContainingControl = Me
        Me.TG03.Location = New System.Drawing.Point(156, 3)
        Me.TG03.Name = "TG03"
        Me.TG03.OcxState = CType(resources.GetObject("TG03.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG03.Size = New System.Drawing.Size(48, 86)
        Me.TG03.TabIndex = 75
        Me.TG03.Tag = "3"
        '
        'TG02
        '
        Me.TG02.ContainingControl = Me
        Me.TG02.Location = New System.Drawing.Point(104, 3)
        Me.TG02.Name = "TG02"
        Me.TG02.OcxState = CType(resources.GetObject("TG02.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG02.Size = New System.Drawing.Size(48, 86)
        Me.TG02.TabIndex = 74
        Me.TG02.Tag = "2"
        '
        'TG06
        '
        Me.TG06.ContainingControl = Me
        Me.TG06.Location = New System.Drawing.Point(0, 104)
        Me.TG06.Name = "TG06"
        Me.TG06.OcxState = CType(resources.GetObject("TG06.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG06.Size = New System.Drawing.Size(48, 86)
        Me.TG06.TabIndex = 73
        Me.TG06.Tag = "6"
        '
        'TG01
        '
        Me.TG01.ContainingControl = Me
        Me.TG01.Location = New System.Drawing.Point(52, 3)
        Me.TG01.Name = "TG01"
        Me.TG01.OcxState = CType(resources.GetObject("TG01.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG01.Size = New System.Drawing.Size(48, 86)
        Me.TG01.TabIndex = 71
        Me.TG01.Tag = "1"
        '
        'TG05
        '
        Me.TG05.ContainingControl = Me
        Me.TG05.Location = New System.Drawing.Point(260, 3)
        Me.TG05.Name = "TG05"
        Me.TG05.OcxState = CType(resources.GetObject("TG05.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG05.Size = New System.Drawing.Size(48, 86)
        Me.TG05.TabIndex = 70
        Me.TG05.Tag = "5"
        '
        'TG00
        '
        Me.TG00.ContainingControl = Me
        Me.TG00.Location = New System.Drawing.Point(0, 3)
        Me.TG00.Name = "TG00"
        Me.TG00.OcxState = CType(resources.GetObject("TG00.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG00.Size = New System.Drawing.Size(48, 86)
        Me.TG00.TabIndex = 68
        Me.TG00.Tag = "0"
        '
        'TG04
        '
        Me.TG04.AllowDrop = True
        Me.TG04.ContainingControl = Me
        Me.TG04.Location = New System.Drawing.Point(208, 3)
        Me.TG04.Name = "TG04"
        Me.TG04.OcxState = CType(resources.GetObject("TG04.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TG04.Size = New System.Drawing.Size(48, 86)
        Me.TG04.TabIndex = 67
        Me.TG04.Tag = "4"
        '
        'WizDisplay
        '
        Me.Controls.Add(Me.RPMZoom)
        Me.Controls.Add(Me.GaugeDetail)
        Me.Controls.Add(Me.TurbineArray)
        Me.Controls.Add(Me.GaugeArray)
        Me.Controls.Add(Me.MAPZoom)
        Me.Name = "WizDisplay"
        Me.Title = "Gauge Configuration"
        Me.Controls.SetChildIndex(Me.MAPZoom, 0)
        Me.Controls.SetChildIndex(Me.GaugeArray, 0)
        Me.Controls.SetChildIndex(Me.Picture, 0)
        Me.Controls.SetChildIndex(Me.TurbineArray, 0)
        Me.Controls.SetChildIndex(Me.GaugeDetail, 0)
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.RPMZoom, 0)
        Me.GaugeArray.ResumeLayout(False)
        CType(Me.CHTScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EGTScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GaugeDetail.ResumeLayout(False)
        Me.AmpsPanel.ResumeLayout(False)
        Me.AmpsGaugeType.ResumeLayout(False)
        CType(Me.GaugeMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HighAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GaugeMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.BandCnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gauge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VoltsPanel.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.OATPanel.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.MAPZoom.ResumeLayout(False)
        CType(Me.MapLoAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.MapBandCnt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapGauge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapHiAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MapMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPMHiAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPMMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RPMGauge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.RPMBandCnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RPMZoom.ResumeLayout(False)
        Me.TurbineArray.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.TG10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TG04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
