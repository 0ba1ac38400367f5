' Stand-in helper for the ActiveX gauge stand-ins (AxLGauge, AxAGauge): the resizing of the
' selector collections they share.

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

End Module
