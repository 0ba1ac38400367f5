Imports EzCfg2

Friend Module Wizards
    ''' <summary>Starts the program and shows page idx, which loads on entering.</summary>
    Public Function OpenPage(ByVal idx As PageNames) As UserControl
        Dim w As Wizard = Program.Start()
        w.Show()
        w.ShowPage(idx)
        Return Pages(idx)
    End Function

    ''' <summary>The control's event handler On<name> runs, as when the user causes the event.</summary>
    Public Sub Raise(ctl As Control, onName As String)
        GetType(Control).GetMethod(onName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Text typed into a spin box's edit field, not yet taken into its value.</summary>
    Public Sub Type(box As UpDownBase, text As String)
        box.Controls.OfType(Of TextBox)().Single().Text = text
    End Sub
End Module

''' <summary>
''' While it lives, answers each message box with Yes and keeps its caption, and runs onForm once
''' on the first other modal dialog that opens, so that code which asks can run in a test.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly tick As New Timer With {.Interval = 100}
    Private dialogDone As Boolean

    Public Sub New(Optional onForm As Action(Of Form) = Nothing)
        AddHandler tick.Tick, Sub()
                                  For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      If f.GetType().Name = "MessageBoxForm" Then
                                          Captions.Add(f.Text)
                                          f.DialogResult = DialogResult.Yes
                                      ElseIf f.Modal AndAlso onForm IsNot Nothing AndAlso Not dialogDone Then
                                          dialogDone = True
                                          onForm(f)
                                      End If
                                  Next
                              End Sub
        tick.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Dispose()
    End Sub

End Class
