#Region " Imports "

Imports System
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports WizardPanel
Imports AxLGAUGELib
Imports AxAGAUGELib

#End Region

Partial Public Class WizFuel
    Inherits WizardPanel.WizardPanel

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WizFuel))
        Me.gbFuelLevel = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.NumPts = New WizardPanel.TELVERIA_UpDownCtl
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboSensorType = New System.Windows.Forms.ComboBox
        Me.ReadLvl5 = New System.Windows.Forms.Button
        Me.ReadLvl2 = New System.Windows.Forms.Button
        Me.ReadLvl4 = New System.Windows.Forms.Button
        Me.ReadLvl3 = New System.Windows.Forms.Button
        Me.ReadLvl1 = New System.Windows.Forms.Button
        Me.Panel950 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboUnits = New System.Windows.Forms.ComboBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Lvl2 = New System.Windows.Forms.Label
        Me.Lvl5 = New System.Windows.Forms.Label
        Me.Lvl4 = New System.Windows.Forms.Label
        Me.cbRTank = New System.Windows.Forms.CheckBox
        Me.cbLTank = New System.Windows.Forms.CheckBox
        Me.gbRight = New System.Windows.Forms.GroupBox
        Me.cbAftTank = New System.Windows.Forms.CheckBox
        Me.btnRightToLeft = New System.Windows.Forms.Button
        Me.RRdg5 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RGal5 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RRdg4 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RGal4 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RRdg3 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RGal3 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RRdg2 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RGal2 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RRdg1 = New WizardPanel.TELVERIA_UpDownCtl
        Me.RGal1 = New WizardPanel.TELVERIA_UpDownCtl
        Me.lblRGal = New System.Windows.Forms.Label
        Me.lblRRdg = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.RTankSize = New WizardPanel.TELVERIA_UpDownCtl
        Me.gbLeft = New System.Windows.Forms.GroupBox
        Me.cbForwardTank = New System.Windows.Forms.CheckBox
        Me.btnLeftToRight = New System.Windows.Forms.Button
        Me.LRdg5 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LGal5 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LRdg4 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LGal4 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LRdg3 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LGal3 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LRdg2 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LGal2 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LRdg1 = New WizardPanel.TELVERIA_UpDownCtl
        Me.LGal1 = New WizardPanel.TELVERIA_UpDownCtl
        Me.lblLGal = New System.Windows.Forms.Label
        Me.lblLRdg = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LTankSize = New WizardPanel.TELVERIA_UpDownCtl
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnEndAutoCal = New System.Windows.Forms.Button
        Me.btnAutoCal = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.MainSize = New WizardPanel.TELVERIA_UpDownCtl
        Me.KF2 = New WizardPanel.TELVERIA_UpDownCtl
        Me.KF1 = New WizardPanel.TELVERIA_UpDownCtl
        Me.AuxSize = New WizardPanel.TELVERIA_UpDownCtl
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblMain = New System.Windows.Forms.Label
        Me.lblAux = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cbAlarms = New System.Windows.Forms.GroupBox
        Me.cboRLowSw = New System.Windows.Forms.ComboBox
        Me.cboLLowSw = New System.Windows.Forms.ComboBox
        Me.lblFuelSwitches = New System.Windows.Forms.Label
        Me.LowAlarmUnits = New System.Windows.Forms.Label
        Me.LVLAlarm = New WizardPanel.TELVERIA_UpDownCtl
        Me.cbTankAlarm = New System.Windows.Forms.CheckBox
        Me.lblBalAlarm = New System.Windows.Forms.Label
        Me.BalAlarm = New WizardPanel.TELVERIA_UpDownCtl
        Me.cbBalAlarm = New System.Windows.Forms.CheckBox
        Me.lblBalAlarmPct = New System.Windows.Forms.Label
        Me.lblRL = New System.Windows.Forms.Label
        Me.lblLL = New System.Windows.Forms.Label
        Me.gbFuelLevel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbRight.SuspendLayout()
        Me.gbLeft.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.cbAlarms.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Text = ""
        '
        'Picture
        '
        Me.Picture.Image = CType(resources.GetObject("Picture.Image"), System.Drawing.Image)
        Me.Picture.Location = New System.Drawing.Point(0, 0)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(184, 160)
        '
        'gbFuelLevel
        '
        Me.gbFuelLevel.Controls.Add(Me.Panel1)
        Me.gbFuelLevel.Controls.Add(Me.Label3)
        Me.gbFuelLevel.Controls.Add(Me.cboUnits)
        Me.gbFuelLevel.Controls.Add(Me.btnClear)
        Me.gbFuelLevel.Controls.Add(Me.Label1)
        Me.gbFuelLevel.Controls.Add(Me.Label6)
        Me.gbFuelLevel.Controls.Add(Me.Label4)
        Me.gbFuelLevel.Controls.Add(Me.Lvl2)
        Me.gbFuelLevel.Controls.Add(Me.Lvl5)
        Me.gbFuelLevel.Controls.Add(Me.Lvl4)
        Me.gbFuelLevel.Controls.Add(Me.cbRTank)
        Me.gbFuelLevel.Controls.Add(Me.cbLTank)
        Me.gbFuelLevel.Controls.Add(Me.gbRight)
        Me.gbFuelLevel.Controls.Add(Me.gbLeft)
        Me.gbFuelLevel.Controls.Add(Me.Label9)
        Me.gbFuelLevel.Controls.Add(Me.btnEndAutoCal)
        Me.gbFuelLevel.Controls.Add(Me.btnAutoCal)
        Me.gbFuelLevel.Location = New System.Drawing.Point(184, 8)
        Me.gbFuelLevel.Name = "gbFuelLevel"
        Me.gbFuelLevel.Size = New System.Drawing.Size(352, 288)
        Me.gbFuelLevel.TabIndex = 2
        Me.gbFuelLevel.TabStop = False
        Me.gbFuelLevel.Text = "Fuel Level Parameters"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.NumPts)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.cboSensorType)
        Me.Panel1.Controls.Add(Me.ReadLvl5)
        Me.Panel1.Controls.Add(Me.ReadLvl2)
        Me.Panel1.Controls.Add(Me.ReadLvl4)
        Me.Panel1.Controls.Add(Me.ReadLvl3)
        Me.Panel1.Controls.Add(Me.ReadLvl1)
        Me.Panel1.Controls.Add(Me.Panel950)
        Me.Panel1.Location = New System.Drawing.Point(120, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(112, 224)
        Me.Panel1.TabIndex = 44
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 16)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Number of Points:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumPts
        '
        Me.NumPts.DecimalPlaces = 0
        Me.NumPts.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.NumPts.Location = New System.Drawing.Point(RIGHT_LOW, 80)
        Me.NumPts.Maximum = New System.Decimal(New Integer() {5, 0, 0, 0})
        Me.NumPts.Minimum = New System.Decimal(New Integer() {2, 0, 0, 0})
        Me.NumPts.Name = "NumPts"
        Me.NumPts.ReadOnly = False
        Me.NumPts.Size = New System.Drawing.Size(48, 20)
        Me.NumPts.TabIndex = 51
        Me.NumPts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumPts.Value = New System.Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "Level Sensor Type:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cboSensorType
        '
        Me.cboSensorType.Items.AddRange(New Object() {"Resistive", "Capacitive", "Voltage", "None", "Auto Selected"})
        Me.cboSensorType.Location = New System.Drawing.Point(4, 24)
        Me.cboSensorType.Name = "cboSensorType"
        Me.cboSensorType.Size = New System.Drawing.Size(104, 21)
        Me.cboSensorType.TabIndex = 49
        Me.cboSensorType.Text = "Resistive"
        '
        'ReadLvl5
        '
        Me.ReadLvl5.Location = New System.Drawing.Point(0, 200)
        Me.ReadLvl5.Name = "ReadLvl5"
        Me.ReadLvl5.Size = New System.Drawing.Size(112, 23)
        Me.ReadLvl5.TabIndex = 48
        Me.ReadLvl5.Text = "Read Full Level"
        '
        'ReadLvl2
        '
        Me.ReadLvl2.Location = New System.Drawing.Point(0, LEFT_LOW)
        Me.ReadLvl2.Name = "ReadLvl2"
        Me.ReadLvl2.Size = New System.Drawing.Size(112, 23)
        Me.ReadLvl2.TabIndex = 47
        Me.ReadLvl2.Text = "Read 1/4 Level"
        '
        'ReadLvl4
        '
        Me.ReadLvl4.Location = New System.Drawing.Point(0, 176)
        Me.ReadLvl4.Name = "ReadLvl4"
        Me.ReadLvl4.Size = New System.Drawing.Size(112, 23)
        Me.ReadLvl4.TabIndex = 46
        Me.ReadLvl4.Text = "Read 3/4 Level"
        '
        'ReadLvl3
        '
        Me.ReadLvl3.Location = New System.Drawing.Point(0, 152)
        Me.ReadLvl3.Name = "ReadLvl3"
        Me.ReadLvl3.Size = New System.Drawing.Size(112, 23)
        Me.ReadLvl3.TabIndex = 45
        Me.ReadLvl3.Text = "Read 1/2 Level"
        '
        'ReadLvl1
        '
        Me.ReadLvl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadLvl1.Location = New System.Drawing.Point(0, 104)
        Me.ReadLvl1.Name = "ReadLvl1"
        Me.ReadLvl1.Size = New System.Drawing.Size(112, 23)
        Me.ReadLvl1.TabIndex = 44
        Me.ReadLvl1.Text = "Read EMPTY Level"
        '
        'Panel950
        '
        Me.Panel950.Location = New System.Drawing.Point(0, 64)
        Me.Panel950.Name = "Panel950"
        Me.Panel950.Size = New System.Drawing.Size(112, 160)
        Me.Panel950.TabIndex = 53
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(208, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Units:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboUnits
        '
        Me.cboUnits.Items.AddRange(New Object() {"Gallons", "Pounds", "Liters", "Kilograms"})
        Me.cboUnits.Location = New System.Drawing.Point(248, 24)
        Me.cboUnits.Name = "cboUnits"
        Me.cboUnits.Size = New System.Drawing.Size(96, 21)
        Me.cboUnits.TabIndex = 45
        Me.cboUnits.Text = "Fuel Units"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(8, 24)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(72, 23)
        Me.btnClear.TabIndex = 41
        Me.btnClear.Text = "Clear Table"
        Me.ToolTip1.SetToolTip(Me.btnClear, "Set all values to zero")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(160, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 23)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Empty"
        Me.Label1.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(160, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 17)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "|"
        Me.Label6.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(160, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 17)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "|"
        Me.Label4.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'Lvl2
        '
        Me.Lvl2.Location = New System.Drawing.Point(160, 184)
        Me.Lvl2.Name = "Lvl2"
        Me.Lvl2.Size = New System.Drawing.Size(40, 17)
        Me.Lvl2.TabIndex = 35
        Me.Lvl2.Text = "|"
        Me.Lvl2.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'Lvl5
        '
        Me.Lvl5.Location = New System.Drawing.Point(160, 264)
        Me.Lvl5.Name = "Lvl5"
        Me.Lvl5.Size = New System.Drawing.Size(40, 16)
        Me.Lvl5.TabIndex = 34
        Me.Lvl5.Text = "Full"
        Me.Lvl5.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'Lvl4
        '
        Me.Lvl4.Location = New System.Drawing.Point(160, 248)
        Me.Lvl4.Name = "Lvl4"
        Me.Lvl4.Size = New System.Drawing.Size(40, 23)
        Me.Lvl4.TabIndex = 33
        Me.Lvl4.Text = "V"
        Me.Lvl4.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'cbRTank
        '
        Me.cbRTank.Location = New System.Drawing.Point(248, 56)
        Me.cbRTank.Name = "cbRTank"
        Me.cbRTank.Size = New System.Drawing.Size(80, 16)
        Me.cbRTank.TabIndex = 2
        Me.cbRTank.Text = "Right Tank"
        '
        'cbLTank
        '
        Me.cbLTank.Location = New System.Drawing.Point(16, 56)
        Me.cbLTank.Name = "cbLTank"
        Me.cbLTank.Size = New System.Drawing.Size(80, 16)
        Me.cbLTank.TabIndex = 0
        Me.cbLTank.Text = "Left Tank"
        '
        'gbRight
        '
        Me.gbRight.Controls.Add(Me.cbAftTank)
        Me.gbRight.Controls.Add(Me.btnRightToLeft)
        Me.gbRight.Controls.Add(Me.RRdg5)
        Me.gbRight.Controls.Add(Me.RGal5)
        Me.gbRight.Controls.Add(Me.RRdg4)
        Me.gbRight.Controls.Add(Me.RGal4)
        Me.gbRight.Controls.Add(Me.RRdg3)
        Me.gbRight.Controls.Add(Me.RGal3)
        Me.gbRight.Controls.Add(Me.RRdg2)
        Me.gbRight.Controls.Add(Me.RGal2)
        Me.gbRight.Controls.Add(Me.RRdg1)
        Me.gbRight.Controls.Add(Me.RGal1)
        Me.gbRight.Controls.Add(Me.lblRGal)
        Me.gbRight.Controls.Add(Me.lblRRdg)
        Me.gbRight.Controls.Add(Me.Label8)
        Me.gbRight.Controls.Add(Me.RTankSize)
        Me.gbRight.Enabled = False
        Me.gbRight.Location = New System.Drawing.Point(232, 56)
        Me.gbRight.Name = "gbRight"
        Me.gbRight.Size = New System.Drawing.Size(120, 232)
        Me.gbRight.TabIndex = 3
        Me.gbRight.TabStop = False
        '
        'cbAftTank
        '
        Me.cbAftTank.Location = New System.Drawing.Point(16, 16)
        Me.cbAftTank.Name = "cbAftTank"
        Me.cbAftTank.Size = New System.Drawing.Size(72, 16)
        Me.cbAftTank.TabIndex = 43
        Me.cbAftTank.Text = "Aft Tank"
        '
        'btnRightToLeft
        '
        Me.btnRightToLeft.Location = New System.Drawing.Point(40, 64)
        Me.btnRightToLeft.Name = "btnRightToLeft"
        Me.btnRightToLeft.Size = New System.Drawing.Size(40, 23)
        Me.btnRightToLeft.TabIndex = 42
        Me.btnRightToLeft.Text = "<<<"
        Me.ToolTip1.SetToolTip(Me.btnRightToLeft, "Copy Right Tank Settings to Left Tank")
        '
        'RRdg5
        '
        Me.RRdg5.DecimalPlaces = 0
        Me.RRdg5.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.RRdg5.Location = New System.Drawing.Point(6, 200)
        Me.RRdg5.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.RRdg5.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RRdg5.Name = "RRdg5"
        Me.RRdg5.ReadOnly = False
        Me.RRdg5.Size = New System.Drawing.Size(48, 20)
        Me.RRdg5.TabIndex = 9
        Me.RRdg5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RRdg5.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RGal5
        '
        Me.RGal5.DecimalPlaces = 1
        Me.RGal5.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.RGal5.Location = New System.Drawing.Point(64, 200)
        Me.RGal5.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.RGal5.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RGal5.Name = "RGal5"
        Me.RGal5.ReadOnly = False
        Me.RGal5.Size = New System.Drawing.Size(48, 20)
        Me.RGal5.TabIndex = 10
        Me.RGal5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RGal5.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RRdg4
        '
        Me.RRdg4.DecimalPlaces = 0
        Me.RRdg4.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.RRdg4.Location = New System.Drawing.Point(6, 176)
        Me.RRdg4.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.RRdg4.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RRdg4.Name = "RRdg4"
        Me.RRdg4.ReadOnly = False
        Me.RRdg4.Size = New System.Drawing.Size(48, 20)
        Me.RRdg4.TabIndex = 7
        Me.RRdg4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RRdg4.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RGal4
        '
        Me.RGal4.DecimalPlaces = 1
        Me.RGal4.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.RGal4.Location = New System.Drawing.Point(64, 176)
        Me.RGal4.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.RGal4.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RGal4.Name = "RGal4"
        Me.RGal4.ReadOnly = False
        Me.RGal4.Size = New System.Drawing.Size(48, 20)
        Me.RGal4.TabIndex = 8
        Me.RGal4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RGal4.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RRdg3
        '
        Me.RRdg3.DecimalPlaces = 0
        Me.RRdg3.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.RRdg3.Location = New System.Drawing.Point(6, 152)
        Me.RRdg3.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.RRdg3.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RRdg3.Name = "RRdg3"
        Me.RRdg3.ReadOnly = False
        Me.RRdg3.Size = New System.Drawing.Size(48, 20)
        Me.RRdg3.TabIndex = 5
        Me.RRdg3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RRdg3.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RGal3
        '
        Me.RGal3.DecimalPlaces = 1
        Me.RGal3.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.RGal3.Location = New System.Drawing.Point(64, 152)
        Me.RGal3.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.RGal3.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RGal3.Name = "RGal3"
        Me.RGal3.ReadOnly = False
        Me.RGal3.Size = New System.Drawing.Size(48, 20)
        Me.RGal3.TabIndex = 6
        Me.RGal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RGal3.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RRdg2
        '
        Me.RRdg2.DecimalPlaces = 0
        Me.RRdg2.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.RRdg2.Location = New System.Drawing.Point(6, LEFT_LOW)
        Me.RRdg2.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.RRdg2.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RRdg2.Name = "RRdg2"
        Me.RRdg2.ReadOnly = False
        Me.RRdg2.Size = New System.Drawing.Size(48, 20)
        Me.RRdg2.TabIndex = 3
        Me.RRdg2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RRdg2.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RGal2
        '
        Me.RGal2.DecimalPlaces = 1
        Me.RGal2.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.RGal2.Location = New System.Drawing.Point(64, LEFT_LOW)
        Me.RGal2.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.RGal2.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RGal2.Name = "RGal2"
        Me.RGal2.ReadOnly = False
        Me.RGal2.Size = New System.Drawing.Size(48, 20)
        Me.RGal2.TabIndex = 4
        Me.RGal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RGal2.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RRdg1
        '
        Me.RRdg1.DecimalPlaces = 0
        Me.RRdg1.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.RRdg1.Location = New System.Drawing.Point(6, 104)
        Me.RRdg1.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.RRdg1.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RRdg1.Name = "RRdg1"
        Me.RRdg1.ReadOnly = False
        Me.RRdg1.Size = New System.Drawing.Size(48, 20)
        Me.RRdg1.TabIndex = 1
        Me.RRdg1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RRdg1.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'RGal1
        '
        Me.RGal1.DecimalPlaces = 1
        Me.RGal1.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.RGal1.Location = New System.Drawing.Point(64, 104)
        Me.RGal1.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.RGal1.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RGal1.Name = "RGal1"
        Me.RGal1.ReadOnly = False
        Me.RGal1.Size = New System.Drawing.Size(48, 20)
        Me.RGal1.TabIndex = 2
        Me.RGal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RGal1.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblRGal
        '
        Me.lblRGal.Location = New System.Drawing.Point(56, 88)
        Me.lblRGal.Name = "lblRGal"
        Me.lblRGal.Size = New System.Drawing.Size(40, 16)
        Me.lblRGal.TabIndex = 27
        Me.lblRGal.Text = "Gal"
        Me.lblRGal.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'lblRRdg
        '
        Me.lblRRdg.Location = New System.Drawing.Point(8, 88)
        Me.lblRRdg.Name = "lblRRdg"
        Me.lblRRdg.Size = New System.Drawing.Size(40, 16)
        Me.lblRRdg.TabIndex = 26
        Me.lblRRdg.Text = "Rdg"
        Me.lblRRdg.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(RIGHT_LOW, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Size:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RTankSize
        '
        Me.RTankSize.DecimalPlaces = 1
        Me.RTankSize.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.RTankSize.Location = New System.Drawing.Point(48, 38)
        Me.RTankSize.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 0})
        Me.RTankSize.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.RTankSize.Name = "RTankSize"
        Me.RTankSize.ReadOnly = False
        Me.RTankSize.Size = New System.Drawing.Size(48, 20)
        Me.RTankSize.TabIndex = 0
        Me.RTankSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RTankSize.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'gbLeft
        '
        Me.gbLeft.Controls.Add(Me.cbForwardTank)
        Me.gbLeft.Controls.Add(Me.btnLeftToRight)
        Me.gbLeft.Controls.Add(Me.LRdg5)
        Me.gbLeft.Controls.Add(Me.LGal5)
        Me.gbLeft.Controls.Add(Me.LRdg4)
        Me.gbLeft.Controls.Add(Me.LGal4)
        Me.gbLeft.Controls.Add(Me.LRdg3)
        Me.gbLeft.Controls.Add(Me.LGal3)
        Me.gbLeft.Controls.Add(Me.LRdg2)
        Me.gbLeft.Controls.Add(Me.LGal2)
        Me.gbLeft.Controls.Add(Me.LRdg1)
        Me.gbLeft.Controls.Add(Me.LGal1)
        Me.gbLeft.Controls.Add(Me.lblLGal)
        Me.gbLeft.Controls.Add(Me.lblLRdg)
        Me.gbLeft.Controls.Add(Me.Label2)
        Me.gbLeft.Controls.Add(Me.LTankSize)
        Me.gbLeft.Enabled = False
        Me.gbLeft.Location = New System.Drawing.Point(0, 56)
        Me.gbLeft.Name = "gbLeft"
        Me.gbLeft.Size = New System.Drawing.Size(120, 232)
        Me.gbLeft.TabIndex = 1
        Me.gbLeft.TabStop = False
        '
        'cbForwardTank
        '
        Me.cbForwardTank.Location = New System.Drawing.Point(16, 16)
        Me.cbForwardTank.Name = "cbForwardTank"
        Me.cbForwardTank.Size = New System.Drawing.Size(96, 16)
        Me.cbForwardTank.TabIndex = 41
        Me.cbForwardTank.Text = "Forward Tank"
        '
        'btnLeftToRight
        '
        Me.btnLeftToRight.Location = New System.Drawing.Point(40, 64)
        Me.btnLeftToRight.Name = "btnLeftToRight"
        Me.btnLeftToRight.Size = New System.Drawing.Size(40, 23)
        Me.btnLeftToRight.TabIndex = 40
        Me.btnLeftToRight.Text = ">>>"
        Me.ToolTip1.SetToolTip(Me.btnLeftToRight, "Copy Left Tank Settings to Right Tank")
        '
        'LRdg5
        '
        Me.LRdg5.DecimalPlaces = 0
        Me.LRdg5.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.LRdg5.Location = New System.Drawing.Point(6, 200)
        Me.LRdg5.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.LRdg5.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LRdg5.Name = "LRdg5"
        Me.LRdg5.ReadOnly = False
        Me.LRdg5.Size = New System.Drawing.Size(48, 20)
        Me.LRdg5.TabIndex = 9
        Me.LRdg5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LRdg5.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LGal5
        '
        Me.LGal5.DecimalPlaces = 1
        Me.LGal5.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.LGal5.Location = New System.Drawing.Point(64, 200)
        Me.LGal5.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.LGal5.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LGal5.Name = "LGal5"
        Me.LGal5.ReadOnly = False
        Me.LGal5.Size = New System.Drawing.Size(48, 20)
        Me.LGal5.TabIndex = 10
        Me.LGal5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LGal5.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LRdg4
        '
        Me.LRdg4.DecimalPlaces = 0
        Me.LRdg4.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.LRdg4.Location = New System.Drawing.Point(6, 176)
        Me.LRdg4.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.LRdg4.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LRdg4.Name = "LRdg4"
        Me.LRdg4.ReadOnly = False
        Me.LRdg4.Size = New System.Drawing.Size(48, 20)
        Me.LRdg4.TabIndex = 7
        Me.LRdg4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LRdg4.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LGal4
        '
        Me.LGal4.DecimalPlaces = 1
        Me.LGal4.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.LGal4.Location = New System.Drawing.Point(64, 176)
        Me.LGal4.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.LGal4.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LGal4.Name = "LGal4"
        Me.LGal4.ReadOnly = False
        Me.LGal4.Size = New System.Drawing.Size(48, 20)
        Me.LGal4.TabIndex = 8
        Me.LGal4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LGal4.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LRdg3
        '
        Me.LRdg3.DecimalPlaces = 0
        Me.LRdg3.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.LRdg3.Location = New System.Drawing.Point(6, 152)
        Me.LRdg3.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.LRdg3.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LRdg3.Name = "LRdg3"
        Me.LRdg3.ReadOnly = False
        Me.LRdg3.Size = New System.Drawing.Size(48, 20)
        Me.LRdg3.TabIndex = 5
        Me.LRdg3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LRdg3.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LGal3
        '
        Me.LGal3.DecimalPlaces = 1
        Me.LGal3.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.LGal3.Location = New System.Drawing.Point(64, 152)
        Me.LGal3.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.LGal3.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LGal3.Name = "LGal3"
        Me.LGal3.ReadOnly = False
        Me.LGal3.Size = New System.Drawing.Size(48, 20)
        Me.LGal3.TabIndex = 6
        Me.LGal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LGal3.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LRdg2
        '
        Me.LRdg2.DecimalPlaces = 0
        Me.LRdg2.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.LRdg2.Location = New System.Drawing.Point(6, LEFT_LOW)
        Me.LRdg2.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.LRdg2.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LRdg2.Name = "LRdg2"
        Me.LRdg2.ReadOnly = False
        Me.LRdg2.Size = New System.Drawing.Size(48, 20)
        Me.LRdg2.TabIndex = 3
        Me.LRdg2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LRdg2.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LGal2
        '
        Me.LGal2.DecimalPlaces = 1
        Me.LGal2.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.LGal2.Location = New System.Drawing.Point(64, LEFT_LOW)
        Me.LGal2.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.LGal2.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LGal2.Name = "LGal2"
        Me.LGal2.ReadOnly = False
        Me.LGal2.Size = New System.Drawing.Size(48, 20)
        Me.LGal2.TabIndex = 4
        Me.LGal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LGal2.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LRdg1
        '
        Me.LRdg1.DecimalPlaces = 0
        Me.LRdg1.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.LRdg1.Location = New System.Drawing.Point(6, 104)
        Me.LRdg1.Maximum = New System.Decimal(New Integer() {20000, 0, 0, 0})
        Me.LRdg1.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LRdg1.Name = "LRdg1"
        Me.LRdg1.ReadOnly = False
        Me.LRdg1.Size = New System.Drawing.Size(48, 20)
        Me.LRdg1.TabIndex = 1
        Me.LRdg1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LRdg1.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'LGal1
        '
        Me.LGal1.DecimalPlaces = 1
        Me.LGal1.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.LGal1.Location = New System.Drawing.Point(64, 104)
        Me.LGal1.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 65536})
        Me.LGal1.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LGal1.Name = "LGal1"
        Me.LGal1.ReadOnly = False
        Me.LGal1.Size = New System.Drawing.Size(48, 20)
        Me.LGal1.TabIndex = 2
        Me.LGal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LGal1.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblLGal
        '
        Me.lblLGal.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLGal.Location = New System.Drawing.Point(56, 88)
        Me.lblLGal.Name = "lblLGal"
        Me.lblLGal.Size = New System.Drawing.Size(40, 16)
        Me.lblLGal.TabIndex = 13
        Me.lblLGal.Text = "Gal"
        Me.lblLGal.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'lblLRdg
        '
        Me.lblLRdg.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLRdg.Location = New System.Drawing.Point(8, 88)
        Me.lblLRdg.Name = "lblLRdg"
        Me.lblLRdg.Size = New System.Drawing.Size(40, 16)
        Me.lblLRdg.TabIndex = 12
        Me.lblLRdg.Text = "Rdg"
        Me.lblLRdg.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(RIGHT_LOW, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Size:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LTankSize
        '
        Me.LTankSize.DecimalPlaces = 1
        Me.LTankSize.Increment = New System.Decimal(New Integer() {5, 0, 0, 65536})
        Me.LTankSize.Location = New System.Drawing.Point(48, 38)
        Me.LTankSize.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 0})
        Me.LTankSize.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LTankSize.Name = "LTankSize"
        Me.LTankSize.ReadOnly = False
        Me.LTankSize.Size = New System.Drawing.Size(48, 20)
        Me.LTankSize.TabIndex = 0
        Me.LTankSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LTankSize.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(160, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 17)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "|"
        Me.Label9.TextAlign = CType(RIGHT_LOW, System.Drawing.ContentAlignment)
        '
        'btnEndAutoCal
        '
        Me.btnEndAutoCal.Enabled = False
        Me.btnEndAutoCal.Location = New System.Drawing.Point(83, 24)
        Me.btnEndAutoCal.Name = "btnEndAutoCal"
        Me.btnEndAutoCal.Size = New System.Drawing.Size(125, 23)
        Me.btnEndAutoCal.TabIndex = 48
        Me.btnEndAutoCal.Text = "End Auto Calibration"
        Me.btnEndAutoCal.Visible = False
        '
        'btnAutoCal
        '
        Me.btnAutoCal.Enabled = False
        Me.btnAutoCal.Location = New System.Drawing.Point(83, 24)
        Me.btnAutoCal.Name = "btnAutoCal"
        Me.btnAutoCal.Size = New System.Drawing.Size(125, 23)
        Me.btnAutoCal.TabIndex = 42
        Me.btnAutoCal.Text = "Begin Auto Calibration"
        Me.btnAutoCal.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.MainSize)
        Me.GroupBox4.Controls.Add(Me.KF2)
        Me.GroupBox4.Controls.Add(Me.KF1)
        Me.GroupBox4.Controls.Add(Me.AuxSize)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.lblMain)
        Me.GroupBox4.Controls.Add(Me.lblAux)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 168)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(184, LEFT_LOW)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Fuel Flow Data"
        '
        'MainSize
        '
        Me.MainSize.DecimalPlaces = 0
        Me.MainSize.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.MainSize.Location = New System.Drawing.Point(104, 16)
        Me.MainSize.Maximum = New System.Decimal(New Integer() {999, 0, 0, 0})
        Me.MainSize.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.MainSize.Name = "MainSize"
        Me.MainSize.ReadOnly = False
        Me.MainSize.Size = New System.Drawing.Size(48, 20)
        Me.MainSize.TabIndex = 30
        Me.MainSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MainSize.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'KF2
        '
        Me.KF2.DecimalPlaces = 0
        Me.KF2.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.KF2.Location = New System.Drawing.Point(104, 94)
        Me.KF2.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 0})
        Me.KF2.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.KF2.Name = "KF2"
        Me.KF2.ReadOnly = False
        Me.KF2.Size = New System.Drawing.Size(48, 20)
        Me.KF2.TabIndex = 3
        Me.KF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.KF2.Value = New System.Decimal(New Integer() {2990, 0, 0, 0})
        '
        'KF1
        '
        Me.KF1.DecimalPlaces = 0
        Me.KF1.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.KF1.Location = New System.Drawing.Point(104, 68)
        Me.KF1.Maximum = New System.Decimal(New Integer() {9999, 0, 0, 0})
        Me.KF1.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.KF1.Name = "KF1"
        Me.KF1.ReadOnly = False
        Me.KF1.Size = New System.Drawing.Size(48, 20)
        Me.KF1.TabIndex = 2
        Me.KF1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.KF1.Value = New System.Decimal(New Integer() {2990, 0, 0, 0})
        '
        'AuxSize
        '
        Me.AuxSize.DecimalPlaces = 0
        Me.AuxSize.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.AuxSize.Location = New System.Drawing.Point(104, 42)
        Me.AuxSize.Maximum = New System.Decimal(New Integer() {999, 0, 0, 0})
        Me.AuxSize.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.AuxSize.Name = "AuxSize"
        Me.AuxSize.ReadOnly = False
        Me.AuxSize.Size = New System.Drawing.Size(48, 20)
        Me.AuxSize.TabIndex = 1
        Me.AuxSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.AuxSize.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 16)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Aux Useable:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 96)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 16)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "K Factor 2:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "K Factor 1:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Main Useable:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMain
        '
        Me.lblMain.Location = New System.Drawing.Point(152, 18)
        Me.lblMain.Name = "lblMain"
        Me.lblMain.Size = New System.Drawing.Size(24, 16)
        Me.lblMain.TabIndex = 28
        Me.lblMain.Text = "Gal"
        Me.lblMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAux
        '
        Me.lblAux.Location = New System.Drawing.Point(152, 42)
        Me.lblAux.Name = "lblAux"
        Me.lblAux.Size = New System.Drawing.Size(24, 16)
        Me.lblAux.TabIndex = 29
        Me.lblAux.Text = "Gal"
        Me.lblAux.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'cbAlarms
        '
        Me.cbAlarms.Controls.Add(Me.cboRLowSw)
        Me.cbAlarms.Controls.Add(Me.cboLLowSw)
        Me.cbAlarms.Controls.Add(Me.lblFuelSwitches)
        Me.cbAlarms.Controls.Add(Me.LowAlarmUnits)
        Me.cbAlarms.Controls.Add(Me.LVLAlarm)
        Me.cbAlarms.Controls.Add(Me.cbTankAlarm)
        Me.cbAlarms.Controls.Add(Me.lblBalAlarm)
        Me.cbAlarms.Controls.Add(Me.BalAlarm)
        Me.cbAlarms.Controls.Add(Me.cbBalAlarm)
        Me.cbAlarms.Controls.Add(Me.lblBalAlarmPct)
        Me.cbAlarms.Controls.Add(Me.lblRL)
        Me.cbAlarms.Controls.Add(Me.lblLL)
        Me.cbAlarms.Location = New System.Drawing.Point(0, 8)
        Me.cbAlarms.Name = "cbAlarms"
        Me.cbAlarms.Size = New System.Drawing.Size(184, 152)
        Me.cbAlarms.TabIndex = 30
        Me.cbAlarms.TabStop = False
        Me.cbAlarms.Text = "Fuel Level Alarms"
        '
        'cboRLowSw
        '
        Me.cboRLowSw.Items.AddRange(New Object() {"None", "Sense Low", "Sense High"})
        Me.cboRLowSw.Location = New System.Drawing.Point(92, 80)
        Me.cboRLowSw.Name = "cboRLowSw"
        Me.cboRLowSw.Size = New System.Drawing.Size(68, 21)
        Me.cboRLowSw.TabIndex = 40
        Me.cboRLowSw.Text = "None"
        Me.cboRLowSw.Visible = False
        '
        'cboLLowSw
        '
        Me.cboLLowSw.Items.AddRange(New Object() {"None", "Sense Low", "Sense High"})
        Me.cboLLowSw.Location = New System.Drawing.Point(24, 80)
        Me.cboLLowSw.Name = "cboLLowSw"
        Me.cboLLowSw.Size = New System.Drawing.Size(72, 21)
        Me.cboLLowSw.TabIndex = 39
        Me.cboLLowSw.Text = "None"
        Me.cboLLowSw.Visible = False
        '
        'lblFuelSwitches
        '
        Me.lblFuelSwitches.Location = New System.Drawing.Point(8, 64)
        Me.lblFuelSwitches.Name = "lblFuelSwitches"
        Me.lblFuelSwitches.Size = New System.Drawing.Size(144, 16)
        Me.lblFuelSwitches.TabIndex = 38
        Me.lblFuelSwitches.Text = "Low Fuel Switches"
        Me.lblFuelSwitches.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblFuelSwitches.Visible = False
        '
        'LowAlarmUnits
        '
        Me.LowAlarmUnits.Location = New System.Drawing.Point(88, 40)
        Me.LowAlarmUnits.Name = "LowAlarmUnits"
        Me.LowAlarmUnits.Size = New System.Drawing.Size(88, 24)
        Me.LowAlarmUnits.TabIndex = 37
        Me.LowAlarmUnits.Text = "Gal remaining each tank"
        Me.LowAlarmUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LVLAlarm
        '
        Me.LVLAlarm.DecimalPlaces = 0
        Me.LVLAlarm.Enabled = False
        Me.LVLAlarm.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.LVLAlarm.Location = New System.Drawing.Point(24, 40)
        Me.LVLAlarm.Maximum = New System.Decimal(New Integer() {255, 0, 0, 0})
        Me.LVLAlarm.Minimum = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.LVLAlarm.Name = "LVLAlarm"
        Me.LVLAlarm.ReadOnly = False
        Me.LVLAlarm.Size = New System.Drawing.Size(64, 20)
        Me.LVLAlarm.TabIndex = 35
        Me.LVLAlarm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LVLAlarm.Value = New System.Decimal(New Integer() {5, 0, 0, 0})
        '
        'cbTankAlarm
        '
        Me.cbTankAlarm.Location = New System.Drawing.Point(16, 16)
        Me.cbTankAlarm.Name = "cbTankAlarm"
        Me.cbTankAlarm.Size = New System.Drawing.Size(152, 24)
        Me.cbTankAlarm.TabIndex = 34
        Me.cbTankAlarm.Text = "Tank Level Low Alarm"
        '
        'lblBalAlarm
        '
        Me.lblBalAlarm.Location = New System.Drawing.Point(24, LEFT_LOW)
        Me.lblBalAlarm.Name = "lblBalAlarm"
        Me.lblBalAlarm.Size = New System.Drawing.Size(88, 16)
        Me.lblBalAlarm.TabIndex = RIGHT_LOW
        Me.lblBalAlarm.Text = "Max Difference"
        Me.lblBalAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BalAlarm
        '
        Me.BalAlarm.DecimalPlaces = 0
        Me.BalAlarm.Increment = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.BalAlarm.Location = New System.Drawing.Point(112, LEFT_LOW)
        Me.BalAlarm.Maximum = New System.Decimal(New Integer() {100, 0, 0, 0})
        Me.BalAlarm.Minimum = New System.Decimal(New Integer() {1, 0, 0, 0})
        Me.BalAlarm.Name = "BalAlarm"
        Me.BalAlarm.ReadOnly = False
        Me.BalAlarm.Size = New System.Drawing.Size(40, 20)
        Me.BalAlarm.TabIndex = 31
        Me.BalAlarm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BalAlarm.Value = New System.Decimal(New Integer() {10, 0, 0, 0})
        '
        'cbBalAlarm
        '
        Me.cbBalAlarm.Location = New System.Drawing.Point(16, 104)
        Me.cbBalAlarm.Name = "cbBalAlarm"
        Me.cbBalAlarm.Size = New System.Drawing.Size(LEFT_LOW, 24)
        Me.cbBalAlarm.TabIndex = 30
        Me.cbBalAlarm.Text = "Tank Balance Alarm"
        '
        'lblBalAlarmPct
        '
        Me.lblBalAlarmPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalAlarmPct.Location = New System.Drawing.Point(152, LEFT_LOW)
        Me.lblBalAlarmPct.Name = "lblBalAlarmPct"
        Me.lblBalAlarmPct.Size = New System.Drawing.Size(16, 16)
        Me.lblBalAlarmPct.TabIndex = 33
        Me.lblBalAlarmPct.Text = "%"
        Me.lblBalAlarmPct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRL
        '
        Me.lblRL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRL.Location = New System.Drawing.Point(160, 82)
        Me.lblRL.Name = "lblRL"
        Me.lblRL.Size = New System.Drawing.Size(16, 16)
        Me.lblRL.TabIndex = 42
        Me.lblRL.Text = "R"
        Me.lblRL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRL.Visible = False
        '
        'lblLL
        '
        Me.lblLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL.Location = New System.Drawing.Point(8, 82)
        Me.lblLL.Name = "lblLL"
        Me.lblLL.Size = New System.Drawing.Size(16, 16)
        Me.lblLL.TabIndex = 41
        Me.lblLL.Text = "L"
        Me.lblLL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLL.Visible = False
        '
        'WizFuel
        '
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.gbFuelLevel)
        Me.Controls.Add(Me.cbAlarms)
        Me.Name = "WizFuel"
        Me.Title = ""
        Me.Controls.SetChildIndex(Me.Picture, 0)
        Me.Controls.SetChildIndex(Me.cbAlarms, 0)
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.gbFuelLevel, 0)
        Me.Controls.SetChildIndex(Me.GroupBox4, 0)
        Me.gbFuelLevel.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.gbRight.ResumeLayout(False)
        Me.gbLeft.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.cbAlarms.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
