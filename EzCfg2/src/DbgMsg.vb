' Shows debug messages as rows in a list on the form and can also copy each line into a log file
' named with a timestamp. Write opens the log on the first message it logs, and only when the
' DebugLog preference is set. Write, CloseLog and the Closing handler share the StreamWriter and
' its file name. CloseLog moves the finished log into a given folder. A log still in the working
' directory when the form closes is deleted.
Option Strict Off
Option Explicit On 

Imports System.io
Public Class DbgMsg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


    Dim DbgLog As StreamWriter
    Dim DbgLogName As String

    ''' <summary>
    ''' Puts the window just below the parent, with the left edges lined up. For example, a parent
    ''' at (100,50) with height 400 puts this form at (100,450).
    ''' </summary>
    Public Sub UpdateWindowPostion(ByRef parent As Form)
        Me.Location = New Point(parent.Location.X, parent.Location.Y + parent.Height)
        Dbg.BringToFront()
    End Sub

    Public Sub Write(ByVal msg As String)
        Dim slots() As String
        Dim i As Integer
        Dim s As String
        Dim ex As Exception

        ' Each piece between carriage returns becomes its own list row and its own log line. A
        ' message with no carriage return gives one piece.
        slots = msg.Split(Chr(13))
        Me.Visible = True
        For i = 0 To slots.Length - 1

            Msgs.Items.Add(slots(i))
            If EzCfgPrefs.Prefs.DebugLog Then
                ' The file is created in the working directory on the first logged line. Any I/O
                ' error is swallowed, so the message is still shown.
                Try
                    If DbgLog Is Nothing Then
                        Dim Now As Date = Global.System.DateTime.Now
                        s = Now.ToString("yyyyMMdd-HHmmss")
                        DbgLogName = "EzCfg_" & s & ".Log"
                        DbgLog = File.AppendText(DbgLogName)
                    End If
                    DbgLog.WriteLine(slots(i))
                Catch ex
                End Try
            End If

        Next
        ' Selecting the last row scrolls the list to the newest message.
        Msgs.SelectedIndex = Msgs.Items.Count - 1
        If Globals.AutoLoad Then TopMost = True
    End Sub

    Private Sub DbgMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved size is used only when both dimensions are over 50, so unset or very small
        ' values keep the designer size.
        If EzCfgPrefs.Prefs.DbgWindowSizeX > 50 And EzCfgPrefs.Prefs.DbgWindowSizeY > 50 Then
            Me.Width = EzCfgPrefs.Prefs.DbgWindowSizeX
            Me.Height = EzCfgPrefs.Prefs.DbgWindowSizeY
        End If
    End Sub


    ''' <summary>
    ''' Setting DbgLog to Nothing means the next logged Write starts a new timestamped file. Errors
    ''' while moving the file are ignored.
    ''' </summary>
    Public Sub CloseLog(ByVal NewDir As String)

        If Not DbgLog Is Nothing Then
            DbgLog.Flush()
            DbgLog.Close()
            DbgLog = Nothing
            Try
                If Not Directory.Exists(NewDir) Then Directory.CreateDirectory(NewDir)
                If File.Exists(DbgLogName) Then File.Move(DbgLogName, NewDir & "\" & DbgLogName)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub DbgMsg_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not DbgLog Is Nothing Then
            DbgLog.Close()
            DbgLog = Nothing
        End If
        If File.Exists(DbgLogName) Then File.Delete(DbgLogName)
    End Sub

End Class
