''' <summary>
''' While it lives, answers each message box with Yes and keeps its caption and text, so that code
''' which asks can run in a test.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly tick As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler tick.Tick, Sub()
                                  For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      If f.GetType().Name = "MessageBoxForm" Then
                                          Texts.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                          f.DialogResult = DialogResult.Yes
                                      End If
                                  Next
                              End Sub
        tick.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Dispose()
    End Sub

End Class
