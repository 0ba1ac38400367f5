Partial Public Class TimePicker
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected WithEvents m_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.m_TextBox = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'm_TextBox
        '
        Me.m_TextBox.HideSelection = False
        Me.m_TextBox.Location = New System.Drawing.Point(0, 0)
        Me.m_TextBox.MaxLength = 11
        Me.m_TextBox.Name = "m_TextBox"
        Me.m_TextBox.Size = New System.Drawing.Size(72, 20)
        Me.m_TextBox.TabIndex = 0
        Me.m_TextBox.Text = "12:44:44 AM"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TimePicker
        '
        Me.Controls.Add(Me.m_TextBox)
        Me.Name = "TimePicker"
        Me.Size = New System.Drawing.Size(74, 21)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
