' Stand-in helper for the ActiveX gauge stand-ins (AxLGauge, AxAGauge): the resizing of the
' selector collections they share, and where their ticks end.

''' <summary>
''' Helpers shared by the gauge stand-ins.
''' </summary>
Friend Module GaugeUtil

    ''' <summary>
    ''' Grows or shrinks a list to n items; new items have their defaults.
    ''' </summary>
    Public Sub Resize(Of T As New)(ByVal list As List(Of T), ByVal n As Integer)
        While list.Count < n
            list.Add(New T)
        End While
        If list.Count > n Then list.RemoveRange(n, list.Count - n)
    End Sub

    ''' <summary>
    ''' The number of the last tick on a scale of the given span, ticks every delta from its
    ''' start; -1 (no ticks) when delta is 0 or not a number, as when the scale has no span.
    ''' </summary>
    Public Function LastTick(ByVal span As Double, ByVal delta As Double) As Integer
        If Not delta > 0 Then Return -1
        Return CInt(Math.Floor(span / delta + 0.000001))
    End Function

End Module
