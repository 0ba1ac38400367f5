Partial Public Class PressureCal
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnCalibrate As System.Windows.Forms.Button
    Friend WithEvents MAPSetting As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CalMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TRQSetting As System.Windows.Forms.NumericUpDown
    Friend WithEvents TurbinePanel As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnCalibrate = New System.Windows.Forms.Button()
        Me.MAPSetting = New System.Windows.Forms.NumericUpDown()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.CalMsg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TurbinePanel = New System.Windows.Forms.Panel()
        Me.TRQSetting = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.MAPSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TurbinePanel.SuspendLayout()
        CType(Me.TRQSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCalibrate
        '
        Me.btnCalibrate.Location = New System.Drawing.Point(32, 192)
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.Size = New System.Drawing.Size(168, 23)
        Me.btnCalibrate.TabIndex = 0
        Me.btnCalibrate.Text = "Calibrate MAP and FP"
        '
        'MAPSetting
        '
        Me.MAPSetting.DecimalPlaces = 1
        Me.MAPSetting.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.MAPSetting.Location = New System.Drawing.Point(200, 160)
        Me.MAPSetting.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.MAPSetting.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.MAPSetting.Name = "MAPSetting"
        Me.MAPSetting.Size = New System.Drawing.Size(56, 20)
        Me.MAPSetting.TabIndex = 48
        Me.MAPSetting.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MAPSetting.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(240, 192)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 49
        Me.btnCancel.Text = "Cancel"
        '
        'CalMsg
        '
        Me.CalMsg.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CalMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CalMsg.Location = New System.Drawing.Point(16, 24)
        Me.CalMsg.Multiline = True
        Me.CalMsg.Name = "CalMsg"
        Me.CalMsg.Size = New System.Drawing.Size(312, 128)
        Me.CalMsg.TabIndex = 50
        Me.CalMsg.Text = "This calibration process requires:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(64, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 23)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "MAP Baseline Value:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TurbinePanel
        '
        Me.TurbinePanel.Controls.Add(Me.TRQSetting)
        Me.TurbinePanel.Controls.Add(Me.Label2)
        Me.TurbinePanel.Location = New System.Drawing.Point(16, 160)
        Me.TurbinePanel.Name = "TurbinePanel"
        Me.TurbinePanel.Size = New System.Drawing.Size(256, 32)
        Me.TurbinePanel.TabIndex = 52
        '
        'TRQSetting
        '
        Me.TRQSetting.DecimalPlaces = 1
        Me.TRQSetting.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TRQSetting.Location = New System.Drawing.Point(200, 5)
        Me.TRQSetting.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.TRQSetting.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.TRQSetting.Name = "TRQSetting"
        Me.TRQSetting.Size = New System.Drawing.Size(56, 20)
        Me.TRQSetting.TabIndex = 52
        Me.TRQSetting.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TRQSetting.Value = New Decimal(New Integer() {140, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 23)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Torque in PSI for 100% torque:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(16, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(296, 16)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Note: Engine must be OFF during calibration."
        '
        'PressureCal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(344, 222)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CalMsg)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.MAPSetting)
        Me.Controls.Add(Me.btnCalibrate)
        Me.Controls.Add(Me.TurbinePanel)
        Me.Controls.Add(Me.Label3)
        Me.Name = "PressureCal"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EDM Pressure Calibration"
        CType(Me.MAPSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TurbinePanel.ResumeLayout(False)
        CType(Me.TRQSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
