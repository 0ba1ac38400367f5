' Holds a block of calibration words decoded from a byte buffer of 16-bit values, with each
' CalArgs member giving a word index. The byte-array constructor keeps that buffer and reads each
' word except spare into the matching public Short field. SetSN writes back into the same buffer,
' and ToBytes copies the buffer out. The fields and the buffer are not kept in step after
' construction.
Option Strict Off
Option Explicit On 
<Serializable()> Public Class CalData


    Private m_Changed As Boolean = False
    Private m_Data() As Byte
#Region "Private methods"

    ''' <summary>
    ''' Word Index sits at byte offset Index*2, so index 15 reads bytes 30 and 31. Any exception,
    ''' such as a null or too-short array, returns 0 instead.
    ''' </summary>
    Private Function GetValue(ByRef Data() As Byte, ByVal Index As Integer) As Short

        Dim i As Object
        i = (Index * 2) + 0
        Try

            GetValue = Get16(Data(i), Data(i + 1))
        Catch ex As Exception
            GetValue = 0
        End Try

    End Function


    ''' <summary>
    ''' Writes the high byte at the lower offset and the low byte after it, so 0x0102 at index 15
    ''' puts 0x01 at byte 30 and 0x02 at byte 31. Exceptions are swallowed.
    ''' </summary>
    Friend Sub PutValue(ByRef value As Integer, ByRef data() As Byte, ByVal Index As Integer)
        Dim i As Object
        i = (Index * 2) + 0
        Try
            data((i)) = ((value >> 8) And &HFF)
            data((i + 1)) = (value And &HFF)
        Catch ex As Exception
        End Try

    End Sub

#End Region
#Region "Public Interface"
    Public Property Changed() As Boolean
        Get
            Changed = m_Changed
        End Get
        Set(ByVal Value As Boolean)
            m_Changed = Value
        End Set
    End Property


    ''' <summary>
    ''' Leaves m_Data as Nothing, so ToBytes has no buffer to copy and SetSN's write fails silently
    ''' inside PutValue.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_Changed = False
    End Sub

    Public Sub New(ByVal Data() As Byte)
        MyBase.New()
        m_Changed = False
        ' The array reference is kept, not copied, so SetSN later writes into the caller's buffer.
        m_Data = Data
        g0p0 = GetValue(Data, 0)
        g0n0 = GetValue(Data, 1)
        g0cal = GetValue(Data, 2)
        g0fs = GetValue(Data, 3)
        g1p0 = GetValue(Data, 4)
        g1n0 = GetValue(Data, 5)
        g1cal = GetValue(Data, 6)
        g1fs = GetValue(Data, 7)
        g2p0 = GetValue(Data, 8)
        g2n0 = GetValue(Data, 9)
        g2cal = GetValue(Data, 10)
        g2fs = GetValue(Data, 11)
        ' Word 12 (spare) is skipped, so the spare field stays 0.
        reft_rdg = GetValue(Data, 13)
        reft_val = GetValue(Data, 14)
        ser_num = GetValue(Data, 15)
        version = GetValue(Data, 16)
        m_Changed = False

    End Sub

    Public Sub SetSN(ByVal sn As Short)
        If (DebugLevel And 128) Then
            DbgOut("Setting serial number to " & CStr(sn))
        End If
        ' Only the buffer changes; the ser_num field and Changed keep their current values.
        PutValue(sn, Me.m_Data, CalArgs.ser_num)

    End Sub
    ''' <summary>
    ''' Copies MAX_IDX*2 = 40 bytes; both arrays need at least that many bytes, or Array.Copy
    ''' throws.
    ''' </summary>
    Public Sub ToBytes(ByRef data() As Byte)
        'copy ze shit
        Array.Copy(m_Data, data, CalArgs.MAX_IDX * 2)
    End Sub

    Public Overrides Function ToString() As String
        Dim sOut As String = ""

        sOut = sOut & "g0p0 =  " & CShort(g0p0) & "|"
        sOut = sOut & "g0n0 =  " & CShort(g0n0) & "|"
        sOut = sOut & "g0cal =  " & CShort(g0cal) & "|"
        sOut = sOut & "g0fs =  " & CShort(g0fs) & "|"
        sOut = sOut & "g1p0 =  " & CShort(g1p0) & "|"
        sOut = sOut & "g1n0 =  " & CShort(g1n0) & "|"
        sOut = sOut & "g1cal =  " & CShort(g1cal) & "|"
        sOut = sOut & "g1fs =  " & CShort(g1fs) & "|"
        sOut = sOut & "g2p0 =  " & CShort(g2p0) & "|"
        sOut = sOut & "g2n0 =  " & CShort(g2n0) & "|"
        sOut = sOut & "g2cal =  " & CShort(g2cal) & "|"
        sOut = sOut & "g2fs =  " & CShort(g2fs) & "|"
        sOut = sOut & "reft_rdg =  " & CShort(reft_rdg) & "|"
        sOut = sOut & "reft_val =  " & CShort(reft_val) & "|"
        sOut = sOut & "ser_num =  " & CShort(ser_num) & "|"
        sOut = sOut & "version =  " & CShort(version)
        ToString = sOut

    End Function
#End Region

    Public g0p0 As Short
    Public g0n0 As Short
    Public g0cal As Short
    Public g0fs As Short

    Public g1p0 As Short
    Public g1n0 As Short
    Public g1cal As Short
    Public g1fs As Short

    Public g2p0 As Short
    Public g2n0 As Short
    Public g2cal As Short
    Public g2fs As Short
    Public spare As Short

    Public reft_rdg As Short
    Public reft_val As Short
    '11.25.02
    Public ser_num As Short
    Public version As Short
    Public DebugLevel As Integer

    Enum CalArgs
        g0p0
        g0n0
        g0cal
        g0fs
        g1p0
        g1n0
        g1cal
        g1fs
        g2p0
        g2n0
        g2cal
        g2fs
        spare
        reft_rdg
        reft_val
        ser_num
        version
        spare1
        spare2
        spare3
        ''' <summary>
        ''' Takes the value 20, one past spare3, so it counts the words in the block.
        ''' </summary>
        MAX_IDX
    End Enum

    Public Const CAL_DATA_OFFSET As Short = 0
    ''' <summary>
    ''' 34 bytes is 17 words, covering indices 0 through version.
    ''' </summary>
    Public Const CAL_105_DATA_SIZE As Short = 34 ' 105 (includes serial number)
    Public Const CAL_106_DATA_SIZE As Short = 40
    Public Const CAL_107_DATA_SIZE As Short = 40 ' covers FSC value for G2
End Class
