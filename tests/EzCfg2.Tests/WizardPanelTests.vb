Imports System.Reflection
Imports System.Threading

' LimitCtl, TELVERIA_UpDownCtl and TimePicker from the WizardPanel library, created as real
' controls under Xvfb.
Public Class WizardPanelTests

    ' Opens the picker's text box and its Validating step to the tests.
    Private Class OpenPicker
        Inherits WizardPanel.TimePicker
        Public ReadOnly Property Box As TextBox
            Get
                Return m_TextBox
            End Get
        End Property
        Public Sub Validate(e As System.ComponentModel.CancelEventArgs)
            OnValidating(e)
        End Sub
    End Class

    Private Shared Sub Pump(ms As Integer)
        Dim until As DateTime = DateTime.UtcNow.AddMilliseconds(ms)
        While DateTime.UtcNow < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ' ---- LimitCtl ----

    <Fact>
    Public Sub LimitCtl_SelectedColorAndColorValuePickTheSameEntry()
        Using ctl As New WizardPanel.LimitCtl
            Dim list As ComboBox = ctl.Controls("Color")
            ' The pages store 192 plus the entry; only the low three bits choose it.
            ctl.SelectedColor = 194
            Assert.Equal(2, list.SelectedIndex)
            Assert.Equal(Color.Yellow, ctl.ColorValue)
            Assert.Equal(CByte(194), ctl.SelectedColor)
            ' Colours match by name: Blue is entry 5, an unnamed equal blue falls back to Green.
            ctl.ColorValue = Color.Blue
            Assert.Equal(CByte(197), ctl.SelectedColor)
            ctl.ColorValue = Color.FromArgb(0, 0, 255)
            Assert.Equal(CByte(193), ctl.SelectedColor)
            ' Low bits 6 and 7 name no entry and show Blue.
            ctl.SelectedColor = 198
            Assert.Equal(CByte(197), ctl.SelectedColor)
        End Using
    End Sub

    <Fact>
    Public Sub LimitCtl_FixedLimitIsRedAndLocked_DisabledReadsAsFixed()
        Using ctl As New WizardPanel.LimitCtl
            Dim list As ComboBox = ctl.Controls("Color")
            Dim num As NumericUpDown = ctl.Controls("Numeric")
            ctl.HighOrLowLimit = True
            Assert.True(ctl.HighOrLowLimit)
            Assert.False(num.Enabled)
            Assert.Equal(Color.Red, ctl.ColorValue)
            ctl.HighOrLowLimit = False
            Assert.False(ctl.HighOrLowLimit)
            Assert.True(num.Enabled)
            ctl.Enabled = False
            Assert.True(ctl.HighOrLowLimit)
            Assert.Equal(Color.LightSteelBlue, list.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub LimitCtl_ClearedOrTooLargeNumberIsLeftInRange()
        Using ctl As New WizardPanel.LimitCtl
            Dim num As NumericUpDown = ctl.Controls("Numeric")
            ctl.Maximum = 100
            ctl.Value = 42
            For Each typed As String In {"", "500"}
                Type(num, typed)
                Raise(num, "OnLostFocus")
            Next
            Assert.Equal(100.0, ctl.Value)
        End Using
    End Sub

    <Fact>
    Public Sub LimitCtl_NumberAndColourBothRaiseChanged()
        Using ctl As New WizardPanel.LimitCtl
            Dim count As Integer = 0
            AddHandler ctl.Changed, Sub() count += 1
            ctl.Value = 42
            Assert.Equal(1, count)
            CType(ctl.Controls("Color"), ComboBox).SelectedIndex = 3
            Assert.True(count > 1)
            Assert.Equal(Color.Red, ctl.ColorValue)
        End Using
    End Sub

    ' ---- TELVERIA_UpDownCtl ----

    ' Under Mono the control cannot be created yet: its ForeColor override reads the inner spinner,
    ' whose unset ForeColor reads its parent's again, until the stack overflows, which ends the
    ' whole run. Setting the spinner's ForeColor and BackColor in InitializeComponent cures it.

    <Fact>
    Public Sub UpDown_ValueIsClampedToTheLimitsAndRaisesChanged()
        Using ctl As New WizardPanel.TELVERIA_UpDownCtl
            Dim count As Integer = 0
            AddHandler ctl.Changed, Sub() count += 1
            ctl.Minimum = 10
            ctl.Maximum = 50
            ctl.Value = 500
            Assert.Equal(50D, ctl.Value)
            ctl.Value = -3
            Assert.Equal(10D, ctl.Value)
            Assert.Equal(3, count)
        End Using
    End Sub

    <Fact>
    Public Sub UpDown_LimitsAreTrimmedToDecimalPlaces()
        Using ctl As New WizardPanel.TELVERIA_UpDownCtl, whole As New WizardPanel.TELVERIA_UpDownCtl
            ctl.DecimalPlaces = 2
            ' Minimum trims toward zero, Maximum toward negative infinity.
            ctl.Minimum = -9.999D
            ctl.Maximum = -1.255D
            Assert.Equal(-9.99D, ctl.Minimum)
            Assert.Equal(-1.26D, ctl.Maximum)
            ' Places outside 1 to 3 trim to whole numbers.
            whole.DecimalPlaces = 4
            whole.Maximum = 12.3456D
            Assert.Equal(12D, whole.Maximum)
            ctl.DecimalPlaces = 3
            ctl.Maximum = 3000000
            Assert.Equal(3000000D, ctl.Maximum)
        End Using
    End Sub

    ' Number of points: type 3, Tab, then 1, Tab. Mono leaves the second text unchecked when the
    ' box loses focus, so the control itself must keep 1 out of the spinner. Mono hands an
    ' exception thrown in a focus handler to Application.ThreadException.
    <Fact>
    Public Sub UpDown_TypedValueBelowTheMinimumIsKeptInRange()
        Dim thrown As Exception = Nothing
        Dim onError As ThreadExceptionEventHandler = Sub(o, e) thrown = e.Exception
        AddHandler Application.ThreadException, onError
        Using frm As New Form, ctl As New WizardPanel.TELVERIA_UpDownCtl, other As New Button
            Dim box As TextBox = ctl.Controls("UpDownCtl").Controls.OfType(Of TextBox)().First()
            other.Top = 40
            frm.Controls.Add(ctl)
            frm.Controls.Add(other)
            ctl.Minimum = 3
            ctl.Value = 5
            frm.Show()
            For Each typed As String In {"3", "1"}
                box.Focus()
                Pump(100)
                box.Text = typed
                other.Focus()
                Pump(100)
            Next
            RemoveHandler Application.ThreadException, onError
            Assert.Null(thrown)
            Assert.Equal(3D, ctl.Value)
        End Using
    End Sub

    <Fact>
    Public Sub UpDown_OnlyAWhiteBackgroundIsUnlocked()
        Using ctl As New WizardPanel.TELVERIA_UpDownCtl
            ctl.BackColor = Color.White
            Assert.False(ctl.Locked)
            ctl.BackColor = Color.LightGray
            Assert.True(ctl.Locked)
        End Using
    End Sub

    ' ---- TimePicker ----

    ' Fails under Mono for now: SetValue hands CDate "date#time#", which Mono refuses, so the
    ' offset drops to zero and the typed time is lost.
    <Fact>
    Public Sub TimePicker_TypedTimeIsKeptWhenTheBoxIsLeft()
        Using frm As New Form, picker As New OpenPicker, other As New Button
            other.Top = 40
            Dim loaded As Boolean = False
            AddHandler picker.Load, Sub() loaded = True
            frm.Controls.Add(picker)
            frm.Controls.Add(other)
            frm.Show()
            Assert.True(loaded)
            picker.Box.Focus()
            Pump(100)
            picker.Value = Today.AddHours(10)
            picker.Text = "09:30"
            other.Focus()
            Pump(100)
            Assert.True(picker.RunClock)
            Assert.Equal(Today.AddHours(9.5), picker.Value)
        End Using
    End Sub

    <Fact>
    Public Sub TimePicker_OneWheelNotchUpMovesTheTimeBackAMinute()
        Using picker As New OpenPicker
            picker.Value = Today.AddHours(10)
            Dim onWheel As MethodInfo = GetType(Control).GetMethod("OnMouseWheel", BindingFlags.Instance Or BindingFlags.NonPublic)
            onWheel.Invoke(picker.Box, New Object() {New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)})
            Assert.Equal(Today.AddHours(10).AddMinutes(-1), picker.Value)
            Assert.Equal("09:59", picker.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TimePicker_TextWithoutColonIsRefusedAndTheTimeShownAgain()
        Using picker As New OpenPicker
            picker.Value = Today.Add(New TimeSpan(15, 5, 7))
            Dim e As New System.ComponentModel.CancelEventArgs
            picker.Text = "1505"
            picker.Validate(e)
            Assert.True(e.Cancel)
            Assert.Equal("15:05", picker.Text)
            picker.TwelveHourClock = True
            picker.Text = "x"
            picker.Validate(e)
            Assert.Equal("03:05", picker.Text)
            picker.ShowSeconds = True
            picker.Text = "x"
            picker.Validate(e)
            Assert.Equal("03:05:07", picker.Text)
            ' Text with a colon passes, trimmed.
            e = New System.ComponentModel.CancelEventArgs
            picker.Text = " 09:15 "
            picker.Validate(e)
            Assert.False(e.Cancel)
            Assert.Equal("09:15", picker.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TimePicker_GMTClockTicksInUniversalTime()
        ' The machines run on UTC; a local zone away from it tells the two readings apart.
        Dim oldTz As String = Environment.GetEnvironmentVariable("TZ")
        Environment.SetEnvironmentVariable("TZ", "Asia/Kolkata")
        TimeZoneInfo.ClearCachedData()
        Try
            Using picker As New OpenPicker
                picker.GMTClock = True
                picker.RunClock = True
                Pump(1500)
                picker.RunClock = False
                Assert.InRange((picker.Value - DateTime.UtcNow).TotalSeconds, -5, 5)
            End Using
        Finally
            Environment.SetEnvironmentVariable("TZ", oldTz)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

End Class
