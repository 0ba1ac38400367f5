Partial Class DbgMsg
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
	Friend WithEvents Msgs As System.Windows.Forms.ListBox
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Msgs = New System.Windows.Forms.ListBox
		Me.SuspendLayout()
		'
		'Msgs
		'
		Me.Msgs.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Msgs.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Msgs.HorizontalScrollbar = True
		Me.Msgs.IntegralHeight = False
		Me.Msgs.ItemHeight = 15
		Me.Msgs.Location = New System.Drawing.Point(0, 0)
		Me.Msgs.Name = "Msgs"
		Me.Msgs.Size = New System.Drawing.Size(534, 110)
		Me.Msgs.TabIndex = 0
		'
		'DbgMsg
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(534, 110)
		Me.ControlBox = False
		Me.Controls.Add(Me.Msgs)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.Name = "DbgMsg"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Extended Status Messages"
		Me.ResumeLayout(False)

	End Sub

End Class
