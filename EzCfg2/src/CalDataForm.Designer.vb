Partial Class CalDataForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents G0P0 As System.Windows.Forms.Label
    Friend WithEvents G1P0 As System.Windows.Forms.Label
    Friend WithEvents G2P0 As System.Windows.Forms.Label
    Friend WithEvents G2N0 As System.Windows.Forms.Label
    Friend WithEvents G1N0 As System.Windows.Forms.Label
    Friend WithEvents G0N0 As System.Windows.Forms.Label
    Friend WithEvents G2Cal As System.Windows.Forms.Label
    Friend WithEvents G1Cal As System.Windows.Forms.Label
    Friend WithEvents G0Cal As System.Windows.Forms.Label
    Friend WithEvents G2Fs As System.Windows.Forms.Label
    Friend WithEvents AMPS2 As System.Windows.Forms.Label
    Friend WithEvents G1Fs As System.Windows.Forms.Label
    Friend WithEvents G0Fs As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents OILP As System.Windows.Forms.Label
    Friend WithEvents FP As System.Windows.Forms.Label
    Friend WithEvents MAP As System.Windows.Forms.Label
    Friend WithEvents AMPS1 As System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CalDataForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.OILP = New System.Windows.Forms.Label
        Me.FP = New System.Windows.Forms.Label
        Me.MAP = New System.Windows.Forms.Label
        Me.AMPS2 = New System.Windows.Forms.Label
        Me.AMPS1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.G2Fs = New System.Windows.Forms.Label
        Me.G1Fs = New System.Windows.Forms.Label
        Me.G0Fs = New System.Windows.Forms.Label
        Me.G2Cal = New System.Windows.Forms.Label
        Me.G1Cal = New System.Windows.Forms.Label
        Me.G0Cal = New System.Windows.Forms.Label
        Me.G2N0 = New System.Windows.Forms.Label
        Me.G1N0 = New System.Windows.Forms.Label
        Me.G0N0 = New System.Windows.Forms.Label
        Me.G2P0 = New System.Windows.Forms.Label
        Me.G1P0 = New System.Windows.Forms.Label
        Me.G0P0 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.OILP)
        Me.GroupBox1.Controls.Add(Me.FP)
        Me.GroupBox1.Controls.Add(Me.MAP)
        Me.GroupBox1.Controls.Add(Me.AMPS2)
        Me.GroupBox1.Controls.Add(Me.AMPS1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(480, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Calibration Values"
        '
        'OILP
        '
        Me.OILP.Location = New System.Drawing.Point(392, 120)
        Me.OILP.Name = "OILP"
        Me.OILP.Size = New System.Drawing.Size(80, 16)
        Me.OILP.TabIndex = 18
        Me.OILP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FP
        '
        Me.FP.Location = New System.Drawing.Point(392, 98)
        Me.FP.Name = "FP"
        Me.FP.Size = New System.Drawing.Size(80, 16)
        Me.FP.TabIndex = 17
        Me.FP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MAP
        '
        Me.MAP.Location = New System.Drawing.Point(392, 76)
        Me.MAP.Name = "MAP"
        Me.MAP.Size = New System.Drawing.Size(80, 16)
        Me.MAP.TabIndex = 16
        Me.MAP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AMPS2
        '
        Me.AMPS2.Location = New System.Drawing.Point(392, 54)
        Me.AMPS2.Name = "AMPS2"
        Me.AMPS2.Size = New System.Drawing.Size(80, 16)
        Me.AMPS2.TabIndex = 15
        Me.AMPS2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AMPS1
        '
        Me.AMPS1.Location = New System.Drawing.Point(392, 32)
        Me.AMPS1.Name = "AMPS1"
        Me.AMPS1.Size = New System.Drawing.Size(80, 16)
        Me.AMPS1.TabIndex = 14
        Me.AMPS1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.G2Fs)
        Me.Panel1.Controls.Add(Me.G1Fs)
        Me.Panel1.Controls.Add(Me.G0Fs)
        Me.Panel1.Controls.Add(Me.G2Cal)
        Me.Panel1.Controls.Add(Me.G1Cal)
        Me.Panel1.Controls.Add(Me.G0Cal)
        Me.Panel1.Controls.Add(Me.G2N0)
        Me.Panel1.Controls.Add(Me.G1N0)
        Me.Panel1.Controls.Add(Me.G0N0)
        Me.Panel1.Controls.Add(Me.G2P0)
        Me.Panel1.Controls.Add(Me.G1P0)
        Me.Panel1.Controls.Add(Me.G0P0)
        Me.Panel1.Location = New System.Drawing.Point(40, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 96)
        Me.Panel1.TabIndex = 1
        '
        'G2Fs
        '
        Me.G2Fs.Location = New System.Drawing.Point(192, 64)
        Me.G2Fs.Name = "G2Fs"
        Me.G2Fs.Size = New System.Drawing.Size(64, 16)
        Me.G2Fs.TabIndex = 17
        Me.G2Fs.Text = "G2Fs"
        Me.G2Fs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G1Fs
        '
        Me.G1Fs.Location = New System.Drawing.Point(192, 36)
        Me.G1Fs.Name = "G1Fs"
        Me.G1Fs.Size = New System.Drawing.Size(64, 16)
        Me.G1Fs.TabIndex = 16
        Me.G1Fs.Text = "G1Fs"
        Me.G1Fs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G0Fs
        '
        Me.G0Fs.Location = New System.Drawing.Point(192, 8)
        Me.G0Fs.Name = "G0Fs"
        Me.G0Fs.Size = New System.Drawing.Size(64, 16)
        Me.G0Fs.TabIndex = 15
        Me.G0Fs.Text = "G0Fs"
        Me.G0Fs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G2Cal
        '
        Me.G2Cal.Location = New System.Drawing.Point(128, 64)
        Me.G2Cal.Name = "G2Cal"
        Me.G2Cal.Size = New System.Drawing.Size(64, 16)
        Me.G2Cal.TabIndex = 14
        Me.G2Cal.Text = "G2Cal"
        Me.G2Cal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G1Cal
        '
        Me.G1Cal.Location = New System.Drawing.Point(128, 36)
        Me.G1Cal.Name = "G1Cal"
        Me.G1Cal.Size = New System.Drawing.Size(64, 16)
        Me.G1Cal.TabIndex = 13
        Me.G1Cal.Text = "G1Cal"
        Me.G1Cal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G0Cal
        '
        Me.G0Cal.Location = New System.Drawing.Point(128, 8)
        Me.G0Cal.Name = "G0Cal"
        Me.G0Cal.Size = New System.Drawing.Size(64, 16)
        Me.G0Cal.TabIndex = 12
        Me.G0Cal.Text = "G0Cal"
        Me.G0Cal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G2N0
        '
        Me.G2N0.Location = New System.Drawing.Point(64, 64)
        Me.G2N0.Name = "G2N0"
        Me.G2N0.Size = New System.Drawing.Size(64, 16)
        Me.G2N0.TabIndex = 11
        Me.G2N0.Text = "G2N0"
        Me.G2N0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G1N0
        '
        Me.G1N0.Location = New System.Drawing.Point(64, 36)
        Me.G1N0.Name = "G1N0"
        Me.G1N0.Size = New System.Drawing.Size(64, 16)
        Me.G1N0.TabIndex = 10
        Me.G1N0.Text = "G1N0"
        Me.G1N0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G0N0
        '
        Me.G0N0.Location = New System.Drawing.Point(64, 8)
        Me.G0N0.Name = "G0N0"
        Me.G0N0.Size = New System.Drawing.Size(64, 16)
        Me.G0N0.TabIndex = 9
        Me.G0N0.Text = "G0N0"
        Me.G0N0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G2P0
        '
        Me.G2P0.Location = New System.Drawing.Point(0, 64)
        Me.G2P0.Name = "G2P0"
        Me.G2P0.Size = New System.Drawing.Size(64, 16)
        Me.G2P0.TabIndex = 8
        Me.G2P0.Text = "G2P0"
        Me.G2P0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G1P0
        '
        Me.G1P0.Location = New System.Drawing.Point(0, 36)
        Me.G1P0.Name = "G1P0"
        Me.G1P0.Size = New System.Drawing.Size(64, 16)
        Me.G1P0.TabIndex = 7
        Me.G1P0.Text = "G1P0"
        Me.G1P0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'G0P0
        '
        Me.G0P0.Location = New System.Drawing.Point(0, 8)
        Me.G0P0.Name = "G0P0"
        Me.G0P0.Size = New System.Drawing.Size(64, 16)
        Me.G0P0.TabIndex = 6
        Me.G0P0.Text = "G0P0"
        Me.G0P0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(288, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Oil Pressure:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(288, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Fuel Pressure:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(288, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "MAP:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(288, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "AMPS 2:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(288, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "AMPS 1:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(238, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Full Scale"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(172, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Calibration"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(106, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Negative 0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(40, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Positive 0"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "G2 "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "G1 "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "G0 "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CalDataForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(496, 174)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CalDataForm"
        Me.Text = "Raw Calibration Data"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
