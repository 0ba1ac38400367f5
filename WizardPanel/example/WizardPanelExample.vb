''' <summary>
''' Example of the WizardPanel library's TimePicker and ColorsCtl controls, which the program
''' itself does not use: a form holding one of each, with a label showing what they hold after
''' each change.
''' </summary>
Module Example

    Dim Picker As WizardPanel.TimePicker
    Dim Colors As WizardPanel.ColorsCtl
    Dim Report As Label

    Sub Main()
        Application.EnableVisualStyles()

        Dim frm As New Form
        frm.Text = "TimePicker and ColorsCtl"
        frm.ClientSize = New Size(490, 120)

        Picker = New WizardPanel.TimePicker
        Picker.Location = New Point(10, 10)
        Picker.ShowSeconds = True

        Colors = New WizardPanel.ColorsCtl
        Colors.Location = New Point(10, 45)
        ' First in tab order, so focus does not start in the picker, whose Enter stops its clock.
        Colors.TabIndex = 0
        Picker.TabIndex = 1

        Report = New Label
        Report.Location = New Point(10, 80)
        Report.Size = New Size(470, 30)

        frm.Controls.Add(Picker)
        frm.Controls.Add(Colors)
        frm.Controls.Add(Report)

        ' Neither control raises an event of its own, so the label follows the boxes inside them.
        For Each c As Control In Picker.Controls
            AddHandler c.TextChanged, AddressOf ShowReport
        Next
        For Each c As Control In Colors.Controls
            AddHandler c.TextChanged, AddressOf ShowReport
        Next

        ' The picker stops its clock when it loads; start it once the form is up.
        AddHandler frm.Shown, Sub() Picker.RunClock = True

        ShowReport(Nothing, EventArgs.Empty)
        Application.Run(frm)
    End Sub

    Private Sub ShowReport(ByVal sender As Object, ByVal e As EventArgs)
        ' The boxes were added last to first, so walk them backwards to read left to right.
        Dim bands As String = ""
        For i As Integer = Colors.Controls.Count - 1 To 0 Step -1
            Dim c As Control = Colors.Controls(i)
            If c.Text <> "" Then
                bands &= " " & c.Text
            ElseIf TypeOf c Is ComboBox Then
                bands &= " " & c.BackColor.Name
            End If
        Next
        Report.Text = "Time " & Picker.Value.ToString("HH:mm:ss") & vbCrLf & "Colors" & bands
    End Sub

End Module
