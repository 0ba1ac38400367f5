' Stand-in for the ActiveX web browser (AxSHDocVw.AxWebBrowser), which is a renderer and is
' not rebuilt. A plain control with only the members HelpForm uses: Navigate2 shows the file
' the URL names as plain text in a read-only text box.

Namespace Global.AxSHDocVw

    Public Class AxWebBrowser
        Inherits Global.Controls.AxStandIn

        Private m_Text As TextBox

        Public Sub New()
            MyBase.New()
            m_Text = New TextBox
            m_Text.Multiline = True
            m_Text.ReadOnly = True
            m_Text.ScrollBars = ScrollBars.Both
            m_Text.WordWrap = True
            m_Text.Dock = DockStyle.Fill
            Controls.Add(m_Text)
        End Sub

        ''' <summary>
        ''' Shows the file a URL names ("file://" plus a local path, or a bare path) as text.
        ''' Throws FileNotFoundException when there is no such file; HelpForm.LoadFile catches
        ''' that and shows "Unable to load file" instead.
        ''' </summary>
        Public Sub Navigate2(ByVal URL As String)
            Dim path As String = LocalPath(URL)
            If Not IO.File.Exists(path) Then
                Throw New IO.FileNotFoundException("Unable to load " & URL, path)
            End If
            m_Text.Text = IO.File.ReadAllText(path).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            m_Text.Select(0, 0)
        End Sub

        ' "file:///tmp/a%20b" -> "/tmp/a b", "file://C:\x" -> "C:\x", "file:///C:/x" -> "C:/x".
        Private Shared Function LocalPath(ByVal url As String) As String
            Dim path As String = IIf(url Is Nothing, "", url)
            If path.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then
                path = path.Substring(5)
                If path.StartsWith("//") Then path = path.Substring(2)
                If path.Length > 2 AndAlso path(0) = "/"c AndAlso path(2) = ":"c Then path = path.Substring(1)
                If path.Contains("%") Then path = Uri.UnescapeDataString(path)
            End If
            Return path
        End Function

    End Class

End Namespace
