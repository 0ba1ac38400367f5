Partial Public Class LimitCtl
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

    Friend WithEvents Color As System.Windows.Forms.ComboBox
    Friend WithEvents Numeric As System.Windows.Forms.NumericUpDown
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Color = New System.Windows.Forms.ComboBox()
        Me.Numeric = New System.Windows.Forms.NumericUpDown()
        CType(Me.Numeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Color
        '
        Me.Color.ItemHeight = 13
        Me.Color.Items.AddRange(New Object() {"Clear", "Green", "Yellow", "Red", "White", "Blue"})
        Me.Color.Location = New System.Drawing.Point(48, 0)
        Me.Color.Name = "Color"
        Me.Color.Size = New System.Drawing.Size(54, 21)
        Me.Color.TabIndex = 70
        Me.Color.TabStop = False
        '
        'Numeric
        '
        Me.Numeric.Location = New System.Drawing.Point(0, 0)
        Me.Numeric.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.Numeric.Minimum = New Decimal(New Integer() {9999, 0, 0, Integer.MinValue})
        Me.Numeric.Name = "Numeric"
        Me.Numeric.Size = New System.Drawing.Size(48, 20)
        Me.Numeric.TabIndex = 71
        '
        'LimitCtl
        '
        Me.Controls.Add(Me.Numeric)
        Me.Controls.Add(Me.Color)
        Me.Name = "LimitCtl"
        Me.Size = New System.Drawing.Size(100, 21)
        CType(Me.Numeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
