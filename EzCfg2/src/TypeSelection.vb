' A typed key is turned into an aircraft model choice. Each edit of Key, and the form load with an
' empty key, runs DecodeKey. DecodeKey decodes the key against EDM.SerialNumber, looks up the
' model and its manufacturer through daModels and daMfrs, and shows the result. It enables Select
' only on success. Select then copies the stored model name into EDM.Cfg.
Partial Public Class TypeSelection

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public daModels As Mono.Data.Sqlite.SqliteDataAdapter
    Public daMfrs As Mono.Data.Sqlite.SqliteDataAdapter

    ''' <summary>
    ''' Holds the model name from the last successful decode. A later failed decode leaves it as is
    ''' but disables Select.
    ''' </summary>
    Private AC_Type As String

    Private Sub Key_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Key.TextChanged
        Try
            Dim OK As String = DecodeKey(Key.Text)
        Catch ex As Exception
        End Try

    End Sub

    Private Function DecodeKey(ByVal code As String) As String
        Dim ds As New dsModelSpecs
        Dim dsM As New dsManufacturers
        Dim CRC As New CRC16
        Dim ret As Short
        ' Resetting first means any failure or exception below leaves Select disabled and the
        ' message hidden.
        ACType.Text = ""
        btnSelect.Enabled = False
        AcceptMsg.Visible = False
        Try
            ret = CRC.DecodeKey(code.Trim, EDM.SerialNumber)
            ' A negative result means the key was rejected for this serial number.
            If ret > -1 Then
                daModels.SelectCommand.CommandText = "SELECT * FROM AIRCRAFT WHERE Model_ID=" & ret
                daModels.Fill(ds)
                If ds.Aircraft.Rows.Count = 1 Then
                    Dim row As dsModelSpecs.AircraftRow = ds.Aircraft.Rows(0)
                    AC_Type = row.Name
                    Try
                        daMfrs.SelectCommand.CommandText = "SELECT * FROM MANUFACTURERS WHERE Mfr_ID=" & row.Aircraft_Mfr
                        daMfrs.Fill(dsM)
                        ' The manufacturer lookup has its own handler, so if it fails the model
                        ' name is still shown, without a prefix.
                        If dsM.Manufacturers.Rows.Count = 1 Then
                            Dim rowM As dsManufacturers.ManufacturersRow = dsM.Manufacturers.Rows(0)
                            ACType.Text = rowM.Mfr_Name & " "
                        End If
                    Catch ex As Exception
                    End Try
                    ACType.Text = ACType.Text & row.Name
                    btnSelect.Enabled = True
                    AcceptMsg.Visible = True
                End If
            End If
        Catch ex As Exception
        End Try

    End Function

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        EDM.Cfg.AC_Type = AC_Type
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub TypeSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty key sets the initial cleared state.
        Dim ok As String = DecodeKey("")
    End Sub
End Class
