Public Class WizardPanel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal Value As String)
            lblTitle.Text = Value
        End Set
    End Property

    WriteOnly Property PictureFile() As String
        Set(ByVal Value As String)
            ' The file is read when this is set, so a missing path or a non-image file throws
            ' here.
            Dim oldImage As Image = Picture.Image
            Picture.Image = Image.FromFile(Value)
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End Set
    End Property

End Class
