Option Strict Off
Option Explicit On
Partial Public Class WizAircraft
	Inherits WizardPanel.WizardPanel
#Region "Windows Form Designer generated code "
	
	Friend WithEvents OleDbConnection3 As Mono.Data.Sqlite.SqliteConnection
	Friend WithEvents lblTailNo As System.Windows.Forms.Label
	Friend WithEvents lblCyls As System.Windows.Forms.Label
	Friend WithEvents lblEDMHobs As System.Windows.Forms.Label
	Friend WithEvents btnTypeKey As System.Windows.Forms.Button
	Friend WithEvents btnTypeReset As System.Windows.Forms.Button

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.OleDbConnection3 = New Mono.Data.Sqlite.SqliteConnection
		Me.daManufacturers = New Mono.Data.Sqlite.SqliteDataAdapter
		Me.daModelSpecs = New Mono.Data.Sqlite.SqliteDataAdapter
		Me.daEngineData = New Mono.Data.Sqlite.SqliteDataAdapter
		Me.DsManufacturers1 = New EzCfg2.dsManufacturers
		Me.DsModelSpecs1 = New EzCfg2.dsModelSpecs
		Me.DsEngineData1 = New EzCfg2.dsEngineData
		Me.lblTailNo = New System.Windows.Forms.Label
		Me.TailNo = New System.Windows.Forms.TextBox
		Me.lblCyls = New System.Windows.Forms.Label
		Me.NumberOfCyls = New System.Windows.Forms.ComboBox
		Me.cbLeftEngine = New System.Windows.Forms.CheckBox
		Me.cbRightEngine = New System.Windows.Forms.CheckBox
		Me.NonPrimaryMsg = New System.Windows.Forms.Label
		Me.PrimaryPanel = New System.Windows.Forms.Panel
		Me.tbModel = New System.Windows.Forms.Label
		Me.lblMfr = New System.Windows.Forms.Label
		Me.tbManufacturer = New System.Windows.Forms.Label
		Me.lblEngine = New System.Windows.Forms.Label
		Me.tbEngine = New System.Windows.Forms.Label
		Me.lblEDMHobs = New System.Windows.Forms.Label
		Me.EDMHobs = New System.Windows.Forms.Label
		Me.lblAirHobs = New System.Windows.Forms.Label
		Me.lblAirframeHobbs = New System.Windows.Forms.Label
		Me.NumericAirHobs = New System.Windows.Forms.NumericUpDown
		Me.lblEngHobs = New System.Windows.Forms.Label
		Me.lblEngHobbs = New System.Windows.Forms.Label
		Me.NumericEngHobs = New System.Windows.Forms.NumericUpDown
		Me.btnHobsUpdate = New System.Windows.Forms.Button
		Me.btnTypeKey = New System.Windows.Forms.Button
		Me.btnTypeReset = New System.Windows.Forms.Button
		CType(Me.NumericAirHobs, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NumericEngHobs, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PrimaryPanel.SuspendLayout()
		Me.SuspendLayout()
		'
		'OleDbConnection3
		'
		Me.OleDbConnection3.ConnectionString = "Data Source=" & System.IO.Path.Combine(Application.StartupPath, EzCfgPrefs.Prefs.DBPath) & ";FailIfMissing=True"
		'
		'daManufacturers, daModelSpecs, daEngineData
		'
		Me.daManufacturers.SelectCommand = Me.OleDbConnection3.CreateCommand()
		Me.daManufacturers.TableMappings.Add("Table", "Manufacturers")
		Me.daModelSpecs.SelectCommand = Me.OleDbConnection3.CreateCommand()
		Me.daModelSpecs.TableMappings.Add("Table", "Aircraft")
		Me.daEngineData.SelectCommand = Me.OleDbConnection3.CreateCommand()
		Me.daEngineData.TableMappings.Add("Table", "Engine")
		'
		'lblTitle
		'
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Text = "Aircraft Information"
		'
		'lblTailNo
		'
		Me.lblTailNo.Location = New System.Drawing.Point(264, 48)
		Me.lblTailNo.Name = "lblTailNo"
		Me.lblTailNo.Size = New System.Drawing.Size(96, 20)
		Me.lblTailNo.Text = "Tail number:"
		Me.lblTailNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TailNo
		'
		Me.TailNo.Location = New System.Drawing.Point(360, 48)
		Me.TailNo.Name = "TailNo"
		Me.TailNo.Size = New System.Drawing.Size(120, 20)
		Me.TailNo.TabIndex = 0
		'
		'lblCyls
		'
		Me.lblCyls.Location = New System.Drawing.Point(264, 74)
		Me.lblCyls.Name = "lblCyls"
		Me.lblCyls.Size = New System.Drawing.Size(96, 20)
		Me.lblCyls.Text = "Cylinders:"
		Me.lblCyls.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'NumberOfCyls
		'
		Me.NumberOfCyls.BackColor = System.Drawing.SystemColors.Control
		Me.NumberOfCyls.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.NumberOfCyls.Enabled = False
		Me.NumberOfCyls.Items.AddRange(New Object() {"4", "6", "7", "8", "9"})
		Me.NumberOfCyls.Location = New System.Drawing.Point(360, 74)
		Me.NumberOfCyls.Name = "NumberOfCyls"
		Me.NumberOfCyls.Size = New System.Drawing.Size(56, 21)
		Me.NumberOfCyls.TabIndex = 1
		'
		'cbLeftEngine
		'
		Me.cbLeftEngine.Location = New System.Drawing.Point(264, 100)
		Me.cbLeftEngine.Name = "cbLeftEngine"
		Me.cbLeftEngine.Size = New System.Drawing.Size(128, 20)
		Me.cbLeftEngine.TabIndex = 2
		Me.cbLeftEngine.Text = "Twin: left engine"
		'
		'cbRightEngine
		'
		Me.cbRightEngine.Location = New System.Drawing.Point(400, 100)
		Me.cbRightEngine.Name = "cbRightEngine"
		Me.cbRightEngine.Size = New System.Drawing.Size(128, 20)
		Me.cbRightEngine.TabIndex = 3
		Me.cbRightEngine.Text = "Twin: right engine"
		'
		'NonPrimaryMsg
		'
		Me.NonPrimaryMsg.Location = New System.Drawing.Point(264, 128)
		Me.NonPrimaryMsg.Name = "NonPrimaryMsg"
		Me.NonPrimaryMsg.Size = New System.Drawing.Size(256, 32)
		Me.NonPrimaryMsg.Text = "This instrument is not configured as a primary instrument."
		'
		'PrimaryPanel
		'
		Me.PrimaryPanel.Controls.Add(Me.tbModel)
		Me.PrimaryPanel.Controls.Add(Me.lblMfr)
		Me.PrimaryPanel.Controls.Add(Me.tbManufacturer)
		Me.PrimaryPanel.Controls.Add(Me.lblEngine)
		Me.PrimaryPanel.Controls.Add(Me.tbEngine)
		Me.PrimaryPanel.Location = New System.Drawing.Point(264, 124)
		Me.PrimaryPanel.Name = "PrimaryPanel"
		Me.PrimaryPanel.Size = New System.Drawing.Size(264, 72)
		Me.PrimaryPanel.Visible = False
		'
		'tbModel
		'
		Me.tbModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
		Me.tbModel.Location = New System.Drawing.Point(0, 0)
		Me.tbModel.Name = "tbModel"
		Me.tbModel.Size = New System.Drawing.Size(264, 20)
		Me.tbModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblMfr
		'
		Me.lblMfr.Location = New System.Drawing.Point(0, 24)
		Me.lblMfr.Name = "lblMfr"
		Me.lblMfr.Size = New System.Drawing.Size(80, 20)
		Me.lblMfr.Text = "Manufacturer:"
		Me.lblMfr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tbManufacturer
		'
		Me.tbManufacturer.Location = New System.Drawing.Point(80, 24)
		Me.tbManufacturer.Name = "tbManufacturer"
		Me.tbManufacturer.Size = New System.Drawing.Size(184, 20)
		Me.tbManufacturer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblEngine
		'
		Me.lblEngine.Location = New System.Drawing.Point(0, 48)
		Me.lblEngine.Name = "lblEngine"
		Me.lblEngine.Size = New System.Drawing.Size(80, 20)
		Me.lblEngine.Text = "Engine:"
		Me.lblEngine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tbEngine
		'
		Me.tbEngine.Location = New System.Drawing.Point(80, 48)
		Me.tbEngine.Name = "tbEngine"
		Me.tbEngine.Size = New System.Drawing.Size(184, 20)
		Me.tbEngine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblEDMHobs
		'
		Me.lblEDMHobs.Location = New System.Drawing.Point(264, 200)
		Me.lblEDMHobs.Name = "lblEDMHobs"
		Me.lblEDMHobs.Size = New System.Drawing.Size(96, 20)
		Me.lblEDMHobs.Text = "EDM Hobbs:"
		Me.lblEDMHobs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'EDMHobs
		'
		Me.EDMHobs.Location = New System.Drawing.Point(360, 200)
		Me.EDMHobs.Name = "EDMHobs"
		Me.EDMHobs.Size = New System.Drawing.Size(88, 20)
		Me.EDMHobs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblAirHobs
		'
		Me.lblAirHobs.Location = New System.Drawing.Point(264, 222)
		Me.lblAirHobs.Name = "lblAirHobs"
		Me.lblAirHobs.Size = New System.Drawing.Size(96, 20)
		Me.lblAirHobs.Text = "Airframe Hobbs:"
		Me.lblAirHobs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblAirframeHobbs
		'
		Me.lblAirframeHobbs.Location = New System.Drawing.Point(360, 222)
		Me.lblAirframeHobbs.Name = "lblAirframeHobbs"
		Me.lblAirframeHobbs.Size = New System.Drawing.Size(88, 20)
		Me.lblAirframeHobbs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'NumericAirHobs
		'
		Me.NumericAirHobs.DecimalPlaces = 2
		Me.NumericAirHobs.Location = New System.Drawing.Point(360, 222)
		Me.NumericAirHobs.Maximum = New Decimal(100000)
		Me.NumericAirHobs.Name = "NumericAirHobs"
		Me.NumericAirHobs.Size = New System.Drawing.Size(88, 20)
		Me.NumericAirHobs.TabIndex = 4
		Me.NumericAirHobs.Visible = False
		'
		'lblEngHobs
		'
		Me.lblEngHobs.Location = New System.Drawing.Point(264, 244)
		Me.lblEngHobs.Name = "lblEngHobs"
		Me.lblEngHobs.Size = New System.Drawing.Size(96, 20)
		Me.lblEngHobs.Text = "Engine Hobbs:"
		Me.lblEngHobs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblEngHobbs
		'
		Me.lblEngHobbs.Location = New System.Drawing.Point(360, 244)
		Me.lblEngHobbs.Name = "lblEngHobbs"
		Me.lblEngHobbs.Size = New System.Drawing.Size(88, 20)
		Me.lblEngHobbs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'NumericEngHobs
		'
		Me.NumericEngHobs.DecimalPlaces = 2
		Me.NumericEngHobs.Location = New System.Drawing.Point(360, 244)
		Me.NumericEngHobs.Maximum = New Decimal(100000)
		Me.NumericEngHobs.Name = "NumericEngHobs"
		Me.NumericEngHobs.Size = New System.Drawing.Size(88, 20)
		Me.NumericEngHobs.TabIndex = 5
		Me.NumericEngHobs.Visible = False
		'
		'btnHobsUpdate
		'
		Me.btnHobsUpdate.Location = New System.Drawing.Point(456, 232)
		Me.btnHobsUpdate.Name = "btnHobsUpdate"
		Me.btnHobsUpdate.Size = New System.Drawing.Size(64, 24)
		Me.btnHobsUpdate.TabIndex = 6
		Me.btnHobsUpdate.Text = "&Update"
		Me.btnHobsUpdate.Visible = False
		'
		'btnTypeKey
		'
		Me.btnTypeKey.Location = New System.Drawing.Point(264, 272)
		Me.btnTypeKey.Name = "btnTypeKey"
		Me.btnTypeKey.Size = New System.Drawing.Size(124, 24)
		Me.btnTypeKey.TabIndex = 7
		Me.btnTypeKey.Text = "Aircraft Type &Key..."
		'
		'btnTypeReset
		'
		Me.btnTypeReset.Location = New System.Drawing.Point(396, 272)
		Me.btnTypeReset.Name = "btnTypeReset"
		Me.btnTypeReset.Size = New System.Drawing.Size(124, 24)
		Me.btnTypeReset.TabIndex = 8
		Me.btnTypeReset.Text = "&Reset Aircraft Type..."
		'
		'WizAircraft
		'
		Me.Controls.Add(Me.lblTailNo)
		Me.Controls.Add(Me.TailNo)
		Me.Controls.Add(Me.lblCyls)
		Me.Controls.Add(Me.NumberOfCyls)
		Me.Controls.Add(Me.cbLeftEngine)
		Me.Controls.Add(Me.cbRightEngine)
		Me.Controls.Add(Me.NonPrimaryMsg)
		Me.Controls.Add(Me.PrimaryPanel)
		Me.Controls.Add(Me.lblEDMHobs)
		Me.Controls.Add(Me.EDMHobs)
		Me.Controls.Add(Me.lblAirHobs)
		Me.Controls.Add(Me.lblAirframeHobbs)
		Me.Controls.Add(Me.NumericAirHobs)
		Me.Controls.Add(Me.lblEngHobs)
		Me.Controls.Add(Me.lblEngHobbs)
		Me.Controls.Add(Me.NumericEngHobs)
		Me.Controls.Add(Me.btnHobsUpdate)
		Me.Controls.Add(Me.btnTypeKey)
		Me.Controls.Add(Me.btnTypeReset)
		Me.Name = "WizAircraft"
		Me.Title = "Aircraft Information"
		CType(Me.NumericAirHobs, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NumericEngHobs, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PrimaryPanel.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
