' Keeps limit values and saved program settings. LimitData holds a count and six 16-bit values,
' and ToBytes packs them into 13 bytes with the count first. Its byte-array and copy constructors
' sort the values and fall back to count 2 with 0 and 100 on any error. EzCfgPrefs loads a shared
' Preferences object from EzCfg.xml beside the executable on first use of Prefs, and Save writes
' it back, ignoring failures.
Option Strict On
Option Explicit On

#Region " Data Storage Classes "
<Serializable()> _
Public Class LimitData

	Enum LimitArgs As Integer
		RangeCnt
	End Enum

	''' <summary>
	''' Unlike the other constructors this one does not sort, and an rcnt outside 0 to 255 makes
	''' CByte throw here uncaught.
	''' </summary>
	Public Sub New(ByVal rcnt As Short, ByVal r0 As Short, ByVal r1 As Short, ByVal r2 As Short, ByVal r3 As Short, ByVal r4 As Short, ByVal r5 As Short)
		Me.RangeCnt = CByte(rcnt)
		Me(0) = r0
		Me(1) = r1
		Me(2) = r2
		Me(3) = r3
		Me(4) = r4
		Me(5) = r5
	End Sub


	''' <summary>
	''' Needs at least 13 bytes; a shorter array throws and the catch sets count 2 with 0 and 100.
	''' </summary>
	Public Sub New(ByVal Data() As Byte)
		Try
			Me.RangeCnt = Data(0)
			Dim idx As Integer
			For idx = 0 To 5
				' Value idx sits at bytes idx*2+1 and idx*2+2, so value 2 uses bytes 5 and 6.
				Dim byd As Integer = idx * 2 + 1
				Me(idx) = Get16(Data(byd), Data(byd + 1))
			Next

			Me.Sort()

		Catch ex As Exception
			Me.RangeCnt = 2
			Me(0) = 0
			Me(1) = 100
		End Try
	End Sub

	' copy limits from

	Public Sub New(ByVal from As LimitData)
		Try
			Me.RangeCnt = from.RangeCnt

			Dim idx As Integer
			For idx = 0 To 5
				Me(idx) = from(idx)
			Next

			Me.Sort()

		Catch ex As Exception
			Me.RangeCnt = 2
			Me(0) = 0
			Me(1) = 100
		End Try
	End Sub

	Private m_RangeData(5) As Short

	Public Function ToBytes() As Byte()
		' Upper bound 12 gives 13 bytes, so Size always returns 13; 300 is written as high 1 and
		' low 44.
		Dim ret(12) As Byte
		Dim hi, lo As Integer
		Try
			ret(LimitArgs.RangeCnt) = RangeCnt

			Dim idx As Integer
			For idx = 0 To 5
				Dim byd As Integer = idx * 2 + 1
				hi = Me(idx) >> 8
				lo = Me(idx) And 255

				' The shift keeps the sign, so -2 gives high -1, which CByte would reject; it is
				' written as 255, with low byte 254.
				If hi < 0 Then hi = 255

				ret(byd) = CByte(hi)
				ret(byd + 1) = CByte(lo)
			Next
		Catch ex As Exception
			DbgOut("LimitData:ToBytes - " & ex.ToString)
		End Try
		Return ret
	End Function

	Public Function Size() As Integer
		Return ToBytes.Length
	End Function

	Public Overrides Function ToString() As String
		Dim result As String = "Limits: "
		Dim idx As Integer
		' Lists only the first RangeCnt values, each followed by " | "; a count of 0 yields just
		' the prefix and one above 6 throws.
		For idx = 0 To Me.RangeCnt - 1
			result &= CStr(Me(idx)) & " | "
		Next
		Return result
	End Function

	Public Property RangeCnt() As Byte
		Get
			Return m_RangeCnt
		End Get
		Set(ByVal Value As Byte)
			m_RangeCnt = Value
		End Set
	End Property

	Public Sub Sort()
		'sort to make sure limit values are ascending
		'this is necessary for backward compatibility
		Try
			Dim a As Integer
			Dim b As Integer
			' Repeated passes swap neighbours only when the earlier value exceeds the later by more
			' than 1; 30,10,20 becomes 10,20,30. A count above 6 throws and resets to 0 and
			' 100.
			For b = 1 To Me.RangeCnt - 1
				For a = 1 To Me.RangeCnt - 1
					If Me(a - 1) - 1 > Me(a) Then
						'swap values
						Dim t As Short = Me(a)
						Me(a) = Me(a - 1)
						Me(a - 1) = t
					End If
				Next
			Next
		Catch
			Me.RangeCnt = 2
			Me(0) = 0
			Me(1) = 100
		End Try
	End Sub


	Private m_RangeCnt As Byte
	''' <summary>
	''' Default property, so Me(i) and from(i) reach the six slots; an index outside 0 to 5 throws.
	''' </summary>
	Default Public Property RangeData(ByVal idx As Integer) As Short
		Get
			Return m_RangeData(idx)
		End Get
		Set(ByVal Value As Short)
			m_RangeData(idx) = Value
		End Set
	End Property
End Class
#End Region

#Region "EzCfg Preferences Stuff"
Public Class EzCfgPrefs
	Private Shared Initialized As Boolean = False
	''' <summary>
	''' Starts as a default instance, which stays in use when EzCfg.xml is missing or unreadable.
	''' </summary>
	Private Shared _Prefs As New Preferences

	Public Shared ReadOnly Property Prefs() As Preferences
		Get
			If Not Initialized Then
				Load()
				Initialized = True
			End If
			Return _Prefs
		End Get
	End Property

	Public Sub New()
		Load()
	End Sub

	Public Shared Sub Save()
		Dim path As String = System.Windows.Forms.Application.ExecutablePath
		' Cutting after the last backslash keeps it, so the file name can be appended directly.
		path = path.Substring(0, path.LastIndexOf("\") + 1)
		Try
			Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(Preferences))
			Dim xstreamWriter As New System.IO.StreamWriter(path & "EzCfg.xml")
			' Reading through Prefs runs Load first if it has not run, so a first Save writes back
			' the file's values rather than bare defaults.
			xs.Serialize(xstreamWriter, Prefs)
			xstreamWriter.Close()
		Catch ex As Exception
			' ignore, can't write file but do not want to crash
		End Try
	End Sub

	Public Shared Sub Load()
		Try
			Dim path As String = System.Windows.Forms.Application.ExecutablePath
			path = path.Substring(0, path.LastIndexOf("\") + 1)
			' Set before reading so the default instance still knows the folder if deserialization
			' fails.
			_Prefs.FullPath = path
			' Deserialize the preferences class from Xml
			'Create an XmlSerializer for type Preferences
			Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(Preferences))

			Using fs As System.IO.FileStream = New System.IO.FileStream(path & "EzCfg.xml", IO.FileMode.Open)
				_Prefs = CType(xs.Deserialize(fs), Preferences)
			End Using

			_Prefs.FullPath = path
			' note: always use the calculated value of the .exe path
		Catch ex As Exception
			' ignore errors... just use defaults
		End Try
	End Sub
End Class
<Serializable()> _
Public Class Preferences
	Public Const CFG_DATA_SIZE As Short = 1
	Public Const V101_CFG_DATA_SIZE As Short = 2
	Public Const V105_CFG_DATA_SIZE As Short = 3
	Public Const V106_CFG_DATA_SIZE As Short = 4
	Public Const V107_CFG_DATA_SIZE As Short = 5

	''' <summary>
	''' XmlSerializer writes each public field, and elements absent from an older file keep these
	''' initial values.
	''' </summary>
	Public ExpertMode As Boolean = False
	Public ComPort As String = ""

	Public PreferGMT As Boolean = True
	Public Prefer12HourClock As Boolean = False

	Public ResetAfterChange As Boolean = False

	Public CheckForUpdates As Boolean = False
	Public SetClock As Boolean = True

	Public DebugLevel As Integer = 0
	Public DebugLog As Boolean = True
	Public AlwaysOnTop As Boolean = False
	Public ExitWhenDone As Boolean = True

	Public StartXPosition As Integer = -1
	Public StartYPosition As Integer = -1
	Public DbgWindowSizeX As Integer = -1
	Public DbgWindowSizeY As Integer = -1
	Public HelpWindowSizeX As Integer = -1
	Public HelpWindowSizeY As Integer = -1
	Public StartIfReady As Boolean = False
	Public ExtendedStatus As Boolean = False

	Public DBPath As String = ".\EzCfg.cdb"
	Public AutoUpdate As Boolean = False
	Public InitialRun As Boolean = True
	Public PrinterName As String = ""
	Public BaudRateNegotiation As Boolean = False

	''' <summary>
	''' XmlSerializer skips private fields; the path still reaches the file through the public
	''' FullPath property.
	''' </summary>
	Private path As String
	Public Property FullPath() As String
		Get
			Return Me.path
		End Get
		Set(ByVal Value As String)
			Me.path = Value
		End Set
	End Property

	Private Parent As Object

End Class

#End Region
