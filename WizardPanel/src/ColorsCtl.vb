Partial Public Class ColorsCtl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        tbMin.Text = 0
        tbMax.Text = 100
        Band1Color.BackColor = Green
        Band1Value.Text = 80
        Band2Color.BackColor = Yellow
        Band2Value.Text = 90
        Band3Color.BackColor = Red
        Band3Value.Text = 100
    End Sub

    ''' <summary>
    ''' These initializers run right after MyBase.New, so the constructor above can already use
    ''' them.
    ''' </summary>
    Dim Green As Color = Color.Green
    Dim Yellow As Color = Color.Yellow
    Dim Red As Color = Color.Red
End Class
