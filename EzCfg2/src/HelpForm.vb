'Small Form that Is Used To Show Meta Data about Selected Items
Public Class HelpForm

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	''' <summary>
	''' A parent at (200, 50), 400 wide, places this form at (600, 50); errors leave it where it
	''' was.
	''' </summary>
	Public Sub UpdateWindowPostion(ByRef parent As Form)
		Try
			Dim point As New Point(parent.Location.X + parent.Width, parent.Location.Y)
			Globals.Help.BringToFront()
			Me.Location = point
		Catch ex As Exception
			'ignore
		End Try
	End Sub

	Public Sub LoadFile(ByVal name As String, ByVal title As String)
		Try
			' FullPath ends in a backslash, so name is relative to the executable's folder.
			Me.HelpPage.Navigate2("file://" & EzCfgPrefs.Prefs.FullPath & name)
			Me.HelpPage.BringToFront()
			Me.Text = title
		Catch ex As Exception
			Me.HelpText.Text = "Unable to load file: " & name
			Me.HelpText.BringToFront()
		End Try
	End Sub

	Private Sub HelpForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
		' Only a visible form records its size, so hidden resizes are not saved.
		If Me.Visible Then
			EzCfgPrefs.Prefs.HelpWindowSizeX = Me.Width
			EzCfgPrefs.Prefs.HelpWindowSizeY = Me.Height
			EzCfgPrefs.Save()
		End If
	End Sub

	Private Sub HelpForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Stored sizes start at -1, so the designer size stays unless both exceed 100.
		If (EzCfgPrefs.Prefs.HelpWindowSizeX > 100 And EzCfgPrefs.Prefs.HelpWindowSizeY > 100) Then
			Me.Width = EzCfgPrefs.Prefs.HelpWindowSizeX
			Me.Height = EzCfgPrefs.Prefs.HelpWindowSizeY
		End If
	End Sub

End Class
