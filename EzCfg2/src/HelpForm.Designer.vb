Partial Class HelpForm
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

	Friend WithEvents HelpText As System.Windows.Forms.RichTextBox
	Friend WithEvents HelpPage As AxSHDocVw.AxWebBrowser

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(HelpForm))
		Me.HelpText = New System.Windows.Forms.RichTextBox
		Me.HelpPage = New AxSHDocVw.AxWebBrowser
		CType(Me.HelpPage, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'HelpText
		'
		Me.HelpText.Dock = System.Windows.Forms.DockStyle.Fill
		Me.HelpText.Location = New System.Drawing.Point(0, 0)
		Me.HelpText.Name = "HelpText"
		Me.HelpText.ReadOnly = True
		Me.HelpText.Size = New System.Drawing.Size(242, 379)
		Me.HelpText.TabIndex = 0
		Me.HelpText.Text = ""
		'
		'HelpPage
		'
		Me.HelpPage.Dock = System.Windows.Forms.DockStyle.Fill
		Me.HelpPage.Enabled = True
		Me.HelpPage.Location = New System.Drawing.Point(0, 0)
		Me.HelpPage.OcxState = CType(resources.GetObject("HelpPage.OcxState"), System.Windows.Forms.AxHost.State)
		Me.HelpPage.Size = New System.Drawing.Size(242, 379)
		Me.HelpPage.TabIndex = 1
		'
		'HelpForm
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(242, 379)
		Me.Controls.Add(Me.HelpPage)
		Me.Controls.Add(Me.HelpText)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "HelpForm"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.Text = "Fuel Calibration Help"
		CType(Me.HelpPage, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
