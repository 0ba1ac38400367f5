Partial Public Class WizWelcome
	Inherits WizardPanel.WizardPanel

	'Dispose is called to clean up the component.
	Overrides Protected Sub Dispose(disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WizWelcome))
		Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
		Me.SuspendLayout()
		'
		'lblTitle
		'
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Text = "Welcome"
		'
		'Picture
		'
		Me.Picture.Image = CType(resources.GetObject("Picture.Image"), System.Drawing.Image)
		Me.Picture.Name = "Picture"
		'
		'RichTextBox1
		'
		Me.RichTextBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RichTextBox1.HideSelection = False
		Me.RichTextBox1.Location = New System.Drawing.Point(272, 56)
		Me.RichTextBox1.Name = "RichTextBox1"
		Me.RichTextBox1.ReadOnly = True
		Me.RichTextBox1.Size = New System.Drawing.Size(240, 232)
		Me.RichTextBox1.TabIndex = 11
		Me.RichTextBox1.Text = "This wizard will guide you through basic setup of your EDM900, EDM930 or EDM930T " & _
	"instrument.  " & ControlChars.Lf & ControlChars.Lf & "When complete, your instrument will contain a basic configuration.  " & ControlChars.Lf & _
	ControlChars.Lf & "To fine tune the configuration, select Expert Configuration from the Application men" & _
	"u.   " & ControlChars.Lf & ControlChars.Lf & "Click Start to begin."
		'
		'WizWelcome
		'
		Me.Controls.Add(Me.RichTextBox1)
		Me.Name = "WizWelcome"
		Me.Title = "Welcome"
		Me.Controls.SetChildIndex(Me.Picture, 0)
		Me.Controls.SetChildIndex(Me.lblTitle, 0)
		Me.Controls.SetChildIndex(Me.RichTextBox1, 0)
		Me.ResumeLayout(False)

	End Sub
End Class
