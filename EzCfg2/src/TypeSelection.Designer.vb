Partial Class TypeSelection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PrimaryCtls As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents Key As System.Windows.Forms.TextBox
    Friend WithEvents ACType As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents AcceptMsg As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PrimaryCtls = New System.Windows.Forms.Panel
        Me.AcceptMsg = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ACType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Key = New System.Windows.Forms.TextBox
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.PrimaryCtls.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrimaryCtls
        '
        Me.PrimaryCtls.Controls.Add(Me.AcceptMsg)
        Me.PrimaryCtls.Controls.Add(Me.Label3)
        Me.PrimaryCtls.Controls.Add(Me.ACType)
        Me.PrimaryCtls.Controls.Add(Me.Label1)
        Me.PrimaryCtls.Controls.Add(Me.Key)
        Me.PrimaryCtls.Location = New System.Drawing.Point(8, 8)
        Me.PrimaryCtls.Name = "PrimaryCtls"
        Me.PrimaryCtls.Size = New System.Drawing.Size(296, 160)
        Me.PrimaryCtls.TabIndex = 0
        '
        'AcceptMsg
        '
        Me.AcceptMsg.Location = New System.Drawing.Point(16, 104)
        Me.AcceptMsg.Name = "AcceptMsg"
        Me.AcceptMsg.Size = New System.Drawing.Size(272, 56)
        Me.AcceptMsg.TabIndex = 4
        Me.AcceptMsg.Text = "If this is the correct aircraft type for this installation, click the ""Accept"" bu" & _
            "tton.  If incorrect, click ""Cancel""   Accepting an incorrect aircraft type will " & _
            "void primary instrument certification.  Choose carefully."
        Me.AcceptMsg.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Aircraft Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ACType
        '
        Me.ACType.Location = New System.Drawing.Point(104, 72)
        Me.ACType.Name = "ACType"
        Me.ACType.Size = New System.Drawing.Size(176, 23)
        Me.ACType.TabIndex = 2
        Me.ACType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Enter primary aircraft instrument code provided to you by Contoso Avionics"
        '
        'Key
        '
        Me.Key.Location = New System.Drawing.Point(24, 48)
        Me.Key.Name = "Key"
        Me.Key.Size = New System.Drawing.Size(256, 20)
        Me.Key.TabIndex = 0
        Me.Key.Text = ""
        '
        'btnSelect
        '
        Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSelect.Location = New System.Drawing.Point(16, 176)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(144, 23)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "Accept Aircraft Type"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(200, 176)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'TypeSelection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(312, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.PrimaryCtls)
        Me.Name = "TypeSelection"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aircraft Type Selection"
        Me.PrimaryCtls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
