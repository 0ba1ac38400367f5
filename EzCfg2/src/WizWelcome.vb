''' <summary>
''' Opening wizard page showing a title, picture and read-only introduction text.
''' </summary>
Public Class WizWelcome

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

End Class
