Public Class FuelData

#Region "Enum FuelArgs"
    Public Enum FuelArgs
        remaining
        total
        MAX_IDX
    End Enum
#End Region

    ' EZ1c is 16 bits, need to double since this constant is expressed as an index (16-bit values)
    Public Const FUEL_DATA_SIZE As Short = 4 ' sizeof(remaining) + sizeof(trip_ttl)

    ''' <summary>
    ''' This is an instance field rather than a constant so the constructor can move it for the
    ''' longer data block.
    ''' </summary>
    Public FUEL_DATA_OFFSET As Short = 180

    Public fuel_rem As Short
    Public trip_ttl As Short

    Private Function GetValue(ByRef Data() As Byte, ByVal Index As Integer) As Short
        ' Index counts 16-bit words, so FuelArgs.total (1) with offset 180 reads bytes 182 and
        ' 183.
        Dim idx As Object = CInt(Index * 2) + FUEL_DATA_OFFSET
        Try
            Return Get16(Data(CInt(idx)), Data(CInt(idx + 1)))
        Catch ex As Exception
            ' A read past the end of Data gives 0 instead of failing the constructor.
            Return 0
        End Try
    End Function

    Public Sub New(ByVal Data() As Byte)
        ' EZ1c data block is longer (larger Limits structure)
        If Data.Length = 210 Then
            FUEL_DATA_OFFSET = CShort(Data.Length - FUEL_DATA_SIZE)
        End If
        fuel_rem = GetValue(Data, FuelArgs.remaining)
        trip_ttl = GetValue(Data, FuelArgs.total)
    End Sub

    Public Overrides Function ToString() As String
        Dim s As String = ""

        s &= "fuel_rem =  " & fuel_rem & "|"
        s &= "trip_ttl =  " & trip_ttl

        Return s
    End Function
End Class
