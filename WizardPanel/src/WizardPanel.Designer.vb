Partial Public Class WizardPanel
    Inherits System.Windows.Forms.UserControl
    Protected Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Protected Friend WithEvents lblTitle As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


#Region " Component Designer generated code "

    'Required by the Windows Form Designer
    'Do not modify the following code using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(264, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(256, 32)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Picture
        '
        Me.Picture.BackColor = System.Drawing.Color.White
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(16, 16)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(232, 272)
        Me.Picture.TabIndex = 0
        Me.Picture.TabStop = False
        '
        'WizardPanel
        '
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Picture)
        Me.Name = "WizardPanel"
        Me.Size = New System.Drawing.Size(536, 304)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
