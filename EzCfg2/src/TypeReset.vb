''' <summary>
''' Form that decodes a typed key against EDM.SerialNumber into a model ID and looks that ID up in
''' the AIRCRAFT table through daModels, which the caller must set. When exactly one row matches, it
''' shows that row's name and enables selection. Selecting copies the shown name into
''' EDM.Cfg.AC_Type and leaves the form open.
''' </summary>
Public Class TypeReset
    Inherits System.Windows.Forms.Form

    Public daModels As Mono.Data.Sqlite.SqliteDataAdapter

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region


    Private Sub Key_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Key.TextChanged
        Try
            Dim type As String = DecodeKey(Key.Text)
        Catch ex As Exception
        End Try
    End Sub


    Private Function DecodeKey(ByVal key As String) As String
        Dim ds As New dsModelSpecs
        Dim crcCalc As New CRC16
        Dim rec As dsModelSpecs.AircraftRow

        ' The display is cleared before decoding, so a key that fails to decode or match leaves
        ' selection disabled; errors, including an unset daModels, are swallowed.
        ACType.Text = ""
        btnSelect.Enabled = False
        AcceptMsg.Visible = False
        Try
            Dim ID As Short = CShort(crcCalc.DecodeKey(key.Trim(), CShort(EDM.SerialNumber)))
            If (ID > -1) Then
                daModels.SelectCommand.CommandText = "SELECT * FROM AIRCRAFT WHERE Model_ID=" & ID.ToString
                daModels.Fill(ds)
                If (ds.Aircraft.Rows.Count() = 1) Then
                    rec = ds.Aircraft(0)
                    ACType.Text = rec.Name
                    btnSelect.Enabled = True
                    AcceptMsg.Visible = True
                End If
            End If
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        EDM.Cfg.AC_Type = ACType.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub TypeReset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on load to put the form into that cleared state.
        Dim ID As String = DecodeKey("")
    End Sub
End Class
