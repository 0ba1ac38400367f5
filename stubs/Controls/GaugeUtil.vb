' Stand-in helper for the ActiveX gauge stand-ins (AxLGauge, AxAGauge): the selector
' collections and the number formatting they share.

''' <summary>
''' Helpers shared by the gauge stand-ins.
''' </summary>
Friend Module GaugeUtil

    ' Counts are capped so a wild count cannot eat memory.
    Public Const MaxItems As Integer = 64
    ' Tick sets with more marks than this are not drawn.
    Public Const MaxTicks As Integer = 400

    Public Function Finite(ByVal d As Double) As Boolean
        Return Not (Double.IsNaN(d) OrElse Double.IsInfinity(d))
    End Function

    ''' <summary>
    ''' The range to draw: NaN becomes 0..100 and Min >= Max gets a span of 1.
    ''' </summary>
    Public Sub DrawRange(ByVal min As Double, ByVal max As Double, ByRef lo As Double, ByRef hi As Double)
        lo = IIf(Finite(min), min, 0.0)
        hi = IIf(Finite(max), max, lo + 100.0)
        If Not (hi > lo) Then hi = lo + 1.0
    End Sub

    ''' <summary>
    ''' The item a selector addresses. Writes get Nothing when the selector is out of range;
    ''' reads get the nearest item, or a fresh default one when the list is empty.
    ''' </summary>
    Public Function Pick(Of T As New)(ByVal list As List(Of T), ByVal id As Integer, ByVal forWrite As Boolean) As T
        If id >= 0 And id < list.Count Then Return list(id)
        If forWrite Then Return Nothing
        If list.Count = 0 Then Return New T
        Return list(Math.Max(0, Math.Min(id, list.Count - 1)))
    End Function

    ''' <summary>
    ''' Grows or shrinks a list to n items (0..MaxItems); new items have their defaults.
    ''' </summary>
    Public Sub Resize(Of T As New)(ByVal list As List(Of T), ByVal n As Integer)
        n = Math.Max(0, Math.Min(n, MaxItems))
        While list.Count < n
            list.Add(New T)
        End While
        If list.Count > n Then list.RemoveRange(n, list.Count - n)
    End Sub

    ''' <summary>
    ''' Tick label text, with as many decimals as the tick spacing needs (0 to 2).
    ''' </summary>
    Public Function TickText(ByVal v As Double, ByVal delta As Double) As String
        Dim fmt As String = "0"
        If Math.Abs(delta - Math.Round(delta)) > 0.000001 Then
            fmt = IIf(Math.Abs(delta * 10 - Math.Round(delta * 10)) > 0.00001, "0.00", "0.0")
        End If
        ' Rounding first keeps -0 and 1E-15 noise off the scale.
        v = Math.Round(v, 6)
        If v = 0 Then v = 0
        Return v.ToString(fmt)
    End Function

End Module
