''' <summary>
''' Shows a running time in m_TextBox that the user can shift. Each Timer1 tick stores the current
''' local or universal time in m_Value and redisplays Value, which is m_Value minus m_Offset.
''' Leaving the box parses its text as a time today and stores the gap from m_Value as m_Offset, so
''' the typed time keeps running from there. Entering the box stops the clock, and the mouse wheel
''' nudges the offset.
''' </summary>
Public Class TimePicker

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Dim m_12HourClock As Boolean = False
    Dim m_GMT As Boolean = False
    Dim m_ShowSecs As Boolean = False

    Dim m_Value As DateTime = Now
    Dim m_HH_Selected As Boolean = False
    Dim m_MM_Selected As Boolean = False
    Dim m_SS_Selected As Boolean = False
    Dim m_Offset As TimeSpan

    Public Overrides Property Text() As String
        Get
            Return m_TextBox.Text
        End Get
        Set(ByVal Value As String)
            m_TextBox.Text = Value
            Invalidate()
        End Set
    End Property

    Property TwelveHourClock() As Boolean
        Get
            Return m_12HourClock
        End Get
        Set(ByVal Value As Boolean)
            m_12HourClock = Value
        End Set
    End Property

    Property Value() As DateTime
        Get
            Return m_Value.Subtract(m_Offset)
        End Get
        Set(ByVal Value As DateTime)
            m_Value = Value
        End Set
    End Property

    WriteOnly Property GMTClock() As Boolean
        Set(ByVal Value As Boolean)
            m_GMT = Value
        End Set
    End Property

    WriteOnly Property ShowSeconds() As Boolean
        Set(ByVal Value As Boolean)
            m_ShowSecs = Value
        End Set
    End Property

    Property RunClock() As Boolean
        Get
            Return Timer1.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Timer1.Enabled = Value
        End Set
    End Property

    Private Function ValueString() As String
        If m_12HourClock Then
            If m_ShowSecs Then
                ' hh gives a 12-hour figure with no AM or PM mark, so 14:05 shows as 02:05.
                Return (Value.ToString("hh:mm:ss"))
            Else
                Return (Value.ToString("hh:mm"))
            End If
        Else
            If m_ShowSecs Then
                Return (Value.ToString("HH:mm:ss"))
            Else
                Return (Value.ToString("HH:mm"))
            End If
        End If
    End Function

    Private Sub SetValue(ByVal valuestr As String)
        Try
            ' m_Value is the last tick's time, frozen since the box was entered. Typing 09:00 when
            ' m_Value was 10:30 gives an offset of 1.5 hours.
            Dim t As DateTime = CDate(Today.ToShortDateString & " " & valuestr)
            m_Offset = m_Value.Subtract(t)
        Catch ex As Exception

            ' Unparseable text resets the offset, so Value follows the clock again.
            m_Offset = New TimeSpan(0)
        End Try
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim invalid As Boolean = False

        Try
            Text = Text.Trim

            ' Only a colon is checked, so text with a colon passes here even when SetValue cannot
            ' parse it.
            If Text.IndexOf(":") = -1 Then
                invalid = True
            End If
        Catch ex As Exception
            invalid = True
        End Try

        If invalid Then
            ' Cancelling keeps focus here, and the text reverts to the current Value.
            e.Cancel = True
            Me.Text = Me.ValueString()
            Invalidate()
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        m_Value = Now

        If m_GMT Then
            ' An offset taken against local time is kept and applied to universal time as well.
            m_Value = Now.ToUniversalTime
        End If


        Text = ValueString()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' The clock is stopped at load; leaving the text box or setting RunClock starts it.
        RunClock = False
        MyBase.OnLoad(e)
    End Sub

    Private Sub m_TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TextBox.Enter
        RunClock = False
    End Sub

    Private Sub m_TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_TextBox.Leave
        SetValue(Text)
        RunClock = True
    End Sub

    Private Sub m_TextBox_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_TextBox.MouseWheel
        Select Case e.Delta / 120
            Case 0
                Return
            Case Else
                ' Only a zero delta returns early. One wheel notch up, 120, adds 60 seconds to the
                ' offset and moves Value one minute back; a notch down moves it one minute
                ' forward.
                Dim span As New TimeSpan(0, 0, e.Delta * 60 / 120)
                m_Offset = m_Offset.Add(span)
                Text = ValueString()
        End Select
    End Sub

End Class
