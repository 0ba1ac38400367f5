''' <summary>
''' Gauge pairs one channel's display configuration (DisplayCfgData) with its limit ranges
''' (LimitData) and label, and produces the text that describes that channel. Each constructor
''' stores what it is given and then calls SetFlags. SetFlags rewrites the dp_loc byte of the
''' DisplayCfgData according to the limit index, and that depends on EDM.Cfg, EDM.Limits and
''' EDM.ModelNumber being readable. ToString and Description check the range count, range order and
''' colors, and write any repairs back into m_limit and m_DispCfg. DisplayCfgData converts between
''' these fields and the fixed byte layout described by DspCfgArgs, and ToBytes builds the outgoing
''' message.
''' </summary>
<Serializable()> Public Class Gauge

#Region " Private Data Members"
    Private m_DispCfg As DisplayCfgData
    Private m_limit As LimitData
    Private m_Label As String
    Private m_HighAlarmReqd As Boolean
    Private m_LowAlarmReqd As Boolean
    Private m_Turbine As Boolean = False
#End Region

#Region "Constructors"

    Public Sub New()

    End Sub
    Public Sub New(ByVal data_idx As Byte, ByVal limit_idx As Byte, ByRef limit As LimitData, ByVal name As String, _
    ByVal dp As Short, ByVal c0 As String, ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, _
    ByVal c4 As String, ByVal c5 As String, ByVal units As String)
        ' Any exception is passed to DbgOut and then swallowed, so a failed build still returns a
        ' Gauge, which may have m_DispCfg set to Nothing. The accessors that return 255 cover that
        ' case.
        Try
            m_Label = name
            m_limit = limit
            m_DispCfg = New DisplayCfgData(data_idx, limit_idx, name, dp, c0, c1, c2, c3, c4, c5, units)
            SetFlags(CInt(dp))
        Catch ex As Exception
            DbgOut("Error creating new gauge!" & ControlChars.Cr & ex.ToString)
        End Try
    End Sub

    Public Sub New(ByVal data_idx As Byte, ByVal limit_idx As Byte, ByRef limit As LimitData, _
                    ByVal name As String, ByVal dp As Short, ByVal colors() As Byte, ByVal units As String)
        Try
            m_Label = name
            m_limit = limit
            ' CByte(dp) throws for values outside 0 to 255. That exception lands in the Catch
            ' below, which leaves m_DispCfg unset.
            m_DispCfg = New DisplayCfgData(data_idx, limit_idx, CByte(dp), colors, units)
            SetFlags(CInt(dp))
        Catch ex As Exception
            DbgOut("Error creating new gauge!" & ControlChars.Cr & ex.ToString)
        End Try
    End Sub

    Public Sub New(ByVal DispCfg As DisplayCfgData, ByRef limit As LimitData, ByVal name As String)
        Try
            m_Label = name
            m_limit = limit
            m_DispCfg = DispCfg
            SetFlags(DispCfg.dp_loc)
        Catch ex As Exception
            DbgOut("Error creating new gauge!" & ControlChars.Cr & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The copy gets its own DisplayCfgData, so setting DisplayIndex, the dp_loc rewrite in
    ''' SetFlags and later edits leave the source as it is. The limit is not copied, so SetFlags
    ''' fetches it from EDM.Limits.
    ''' </summary>
    Public Sub New(ByVal from As Gauge)
        Try
            ' Passing "" makes the constructor fill units with eight spaces. The next line
            ' replaces them with a clone of the source bytes, so zero bytes and the exact content
            ' carry over.
            m_DispCfg = New DisplayCfgData(from.DispCfg.data_idx, from.DispCfg.limit_idx, from.DispCfg.dp_loc, from.DispCfg.colors, "")
            m_DispCfg.units = CType(from.DispCfg.units.Clone(), Byte())
            m_DispCfg.label = from.DispCfg.label
            ' The display index has to be copied here because the DisplayCfgData constructor used
            ' above does not take one.
            Me.DisplayIndex = from.DisplayIndex
            m_Label = from.Label
            SetFlags(from.m_DispCfg.dp_loc)
        Catch ex As Exception
            DbgOut("Error creating new gauge!" & ControlChars.Cr & ex.ToString)
        End Try
    End Sub

    Private Sub SetFlags(ByVal dp As Integer)
        ' The starting value keeps only the decimal bits of the current dp_loc. Limit indexes that
        ' the Select below does not list end with just those bits, so their other flag bits are
        ' cleared.
        Dim dp_loc As Integer = m_DispCfg.dp_loc And DP_Flags.DP_BIT

        Try
            ' This must run before SetHiLimitReqd and SetLoLimitReqd, because both of them return
            ' early when m_Turbine is set. Nothing in this class resets the flag to False.
            If EDM.Cfg.Turbine_EDM Then
                m_Turbine = True
            End If
        Catch ex As Exception

        End Try

        SetHiLimitReqd()
        SetLoLimitReqd()

        If m_limit Is Nothing Then
            Try
                ' If the lookup fails, SetFlags exits without writing, so dp_loc keeps its earlier
                ' value.
                m_limit = EDM.Limits(m_DispCfg.limit_idx)
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        If m_Turbine Then
            ' Turbine gauges also return here before the final write, so dp_loc is left exactly as
            ' it was passed in.
            Exit Sub
        End If
        Select Case m_DispCfg.limit_idx
            Case 0 ' EGT
                Try
                    ' The code takes &H14 when the second limit is zero or the first is negative,
                    ' and &H18 otherwise. For example, ranges 0, 1650 give &H18 and ranges -40,
                    ' 100 give &H14. An exception while reading RangeData also falls back to &H14.
                    If m_limit.RangeData(1) = 0 Then
                        dp_loc = &H14
                    ElseIf m_limit.RangeData(0) < 0 Then
                        dp_loc = &H14
                    Else
                        dp_loc = &H18
                    End If
                Catch ex As Exception
                    dp_loc = &H14
                End Try
            Case 1 ' RPM
                dp_loc = &H39
            Case 2, 3, 6, 9, 20 ' CHT, CLD, MAP
                dp_loc = &H50
            Case 4, 5 ' OIL PSI
                dp_loc = &H50
            Case 7
                ' Cases 7 and 8 add to the masked decimal bits instead of replacing them. A masked
                ' value of 0 becomes &H28 here, or &H38 for case 8.
                dp_loc = dp_loc + &H28
            Case 8 ' Oil Temp
                dp_loc = dp_loc + &H38
            Case 10 ' G-Force - 0.0 format, 'cause we don't like zero after the decimal point
                dp_loc = &H8 'GRAVITY set to about 6 max to line up digits here I think they decided
            Case 14 ' Low Volt 
                dp_loc = &H19
            Case 19 ' Air Press
                dp_loc = &H18
            Case 11 ' TIME - MM:SS
                dp_loc = &H90
            Case 15 ' ETA - MM:SS
                dp_loc = &H80
            Case 12, 13 ' Fuel Quantity, Fuel Flow
                Try
                    ' units_idx 0 selects &H29 and any other index selects &H28. &H9 is used only
                    ' when EDM.Cfg cannot be read.
                    If (EDM.Cfg.units_idx = 0) Then
                        dp_loc = &H29 '(lb/hr)
                    Else
                        dp_loc = &H28 '(lb/hr)
                    End If
                Catch ex As Exception
                    dp_loc = &H9
                End Try
            Case 23
                dp_loc = &H9
            Case 16 ' Fuel Flow < 10
                dp_loc = &H70
            Case 17
                dp_loc = &H30
            Case 18, 25 ' MAN, AIR PRESS
                Try
                    If (EDM.Cfg.units_idx = 0) Then
                        dp_loc = &H21
                    Else
                        dp_loc = &H20
                    End If
                Catch ex As Exception
                    dp_loc = &H21
                End Try

            Case 21, 24 'MODE, SENSOR ERROR
                Try
                    If (EDM.Cfg.units_idx = 0) Then
                        dp_loc = &H1
                    Else
                        dp_loc = &H0
                    End If
                Catch ex As Exception
                    dp_loc = &H1
                End Try
            Case 22 'CRDS or PWR/ROP
                dp_loc = &H20
                Try ' Older units donj;t have the %power change
                    ' Models below 930 get &H21 instead of &H20. If ModelNumber cannot be read,
                    ' the value stays &H20.
                    If EDM.ModelNumber < 930 Then
                        dp_loc += 1
                    End If
                Catch
                End Try
        End Select
        ' Every case above yields a value that fits in a byte, so CByte does not overflow here.
        m_DispCfg.dp_loc = CByte(dp_loc)
    End Sub
    Private Function ColorName(ByVal index As Byte) As String
        ' Codes &HC0 through &HC5 are the only ones accepted. ToString and Description force any
        ' other band color to &HC0 before they call this, so the invalid text shows only for
        ' direct calls.
        Select Case index
            Case &HC0
                Return "Clear"
            Case &HC1
                Return "Green"
            Case &HC2
                Return "Yellow"
            Case &HC3
                Return "Red"
            Case &HC4
                Return "White"
            Case &HC5
                Return "Blue"
            Case Else
                Return "INVALID COLOR"
        End Select
    End Function
    Public Overrides Function ToString() As String
        Dim ret_str As String
        Dim idx As Integer
        Try
            ' When no limit was supplied, the one from EDM.Limits at this gauge's limit index is
            ' loaded. Later calls then reuse that same m_limit.
            If m_limit Is Nothing Then
                m_limit = EDM.Limits(m_DispCfg.limit_idx)
            End If

        Catch ex As Exception

        End Try

        Try
            ret_str = m_Label
            ' "(Primary)" is added only when the configuration is primary and PrimaryValue accepts
            ' this gauge's data index.
            If EDM.Cfg.IsPrimary And PrimaryValue(CType(m_DispCfg.data_idx, EngArg)) Then
                ret_str &= "(Primary)"
            End If
            ret_str &= vbCrLf & "Data Index =  " & m_DispCfg.data_idx & " | "
            ret_str &= "Limit Index =  " & m_DispCfg.limit_idx & " | "
            ret_str &= "Decimal Places =  " & (m_DispCfg.dp_loc And DP_Flags.DP_BIT)
            ' These bit tests name the flags that SetFlags may leave in the upper bits of dp_loc.
            ' The decimal count shown above comes from the DP_BIT mask.
            If (m_DispCfg.dp_loc And &H80) Then
                ret_str &= vbCrLf & "AIRTEMP flag set"
            End If
            If (m_DispCfg.dp_loc And &H4) Then
                ret_str &= vbCrLf & "Center Zero flag set"
            End If
            If (m_DispCfg.dp_loc And &H40) Then
                ret_str &= vbCrLf & "ENGTEMP flag set"
            End If
            If (m_DispCfg.dp_loc And &H2) Then
                ret_str &= vbCrLf & "Gauge Direction flag set"
            End If
            If (m_DispCfg.dp_loc And &H20) Then
                ret_str &= vbCrLf & "Low Blink flag set"
            End If
            If (m_DispCfg.dp_loc And &H10) Then
                ret_str &= vbCrLf & "Upper Blink flag set"
            End If
            If (m_DispCfg.dp_loc And &H8) Then
                ret_str &= vbCrLf & "Zero Floor flag set"
            End If

            ret_str &= vbCrLf

            ' A count outside 2 to 6 is replaced by a two-point range of 0 to 100. This changes
            ' m_limit itself, not only the text.
            If m_limit.RangeCnt < 2 Or m_limit.RangeCnt > 6 Then
                ret_str &= "RANGE COUNT ERROR - Forcing to 0 - 100" & vbCrLf
                m_limit.RangeCnt = 2
                m_limit.RangeData(0) = 0
                m_limit.RangeData(1) = 100
            End If
            ' This is a single pass that swaps neighbours in place. Values 50, 10, 30 become 10,
            ' 50, 30 and then 10, 30, 50. Each swap adds one error line.
            For idx = 0 To m_limit.RangeCnt - 2
                If m_limit.RangeData(idx) > m_limit.RangeData(idx + 1) Then
                    Dim swap As Object = m_limit.RangeData(idx + 1)
                    m_limit.RangeData(idx + 1) = m_limit.RangeData(idx)
                    m_limit.RangeData(idx) = CShort(swap)
                    ret_str &= "RANGE DATA ERROR - Sorting" & vbCrLf
                End If
            Next
            ' There is one color per gap between limits, so RangeCnt limits use colors 0 to
            ' RangeCnt-2. For example, three limits use two colors.
            For idx = 0 To m_limit.RangeCnt - 2
                Select Case m_DispCfg.colors(idx)
                    Case &HC0, &HC1, &HC2, &HC3, &HC4, &HC5
                        ' Got a valid color..
                    Case Else
                        ret_str &= "INVALID COLOR - Forcing clear"
                        m_DispCfg.colors(idx) = &HC0
                End Select
            Next

            ret_str &= "Limits & Color Bands: "
            For idx = 0 To m_limit.RangeCnt - 1
                If (m_DispCfg.dp_loc And DP_Flags.DP_BIT) > 0 Then
                    ' When decimal bits are set, the stored value is shown divided by ten, so 125
                    ' prints as 12.5.
                    ret_str &= (m_limit.RangeData(idx) / 10).ToString
                Else
                    ret_str &= m_limit.RangeData(idx).ToString
                End If
                If idx < m_limit.RangeCnt - 1 Then
                    ret_str &= " <" & Me.ColorName(m_DispCfg.colors(idx)) & "> "
                End If
            Next
            ret_str &= vbCrLf

            ' Bit 1024 of DebugLevel adds all six RangeData entries in constructor order, whatever
            ' the current RangeCnt is.
            If ((EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0) Then
                ' Show limits in contsructor format.
                ret_str &= m_limit.RangeCnt.ToString & ", "
                ret_str &= m_limit.RangeData(0).ToString & ", "
                ret_str &= m_limit.RangeData(1).ToString & ", "
                ret_str &= m_limit.RangeData(2).ToString & ", "
                ret_str &= m_limit.RangeData(3).ToString & ", "
                ret_str &= m_limit.RangeData(4).ToString & ", "
                ret_str &= m_limit.RangeData(5).ToString & vbCrLf
            End If
            ret_str &= "Units = "
            For idx = 0 To 7
                ' Zero bytes are skipped, while spaces are printed. Units padded with spaces
                ' therefore keep their trailing blanks.
                If m_DispCfg.units(idx) > 0 Then
                    ret_str &= Chr(m_DispCfg.units(idx))
                End If
            Next
            ret_str &= vbCrLf
            ret_str &= "-----------------------------------------------"

        Catch ex As Exception
        End Try
        ' If an exception occurs part way through, the text built up to that point is returned.
        Return ret_str
    End Function
#End Region

#Region "Public accessors"
    Public Property Label() As String
        Get
            Return m_Label
        End Get
        Set(ByVal Value As String)
            m_Label = Value
        End Set
    End Property

    Public Property DispCfg() As DisplayCfgData
        Get
            Return m_DispCfg
        End Get
        Set(ByVal Value As DisplayCfgData)
            m_DispCfg = Value
            ' An incoming configuration without a label takes this gauge's label. An existing
            ' label is kept.
            If m_DispCfg.label Is Nothing Then
                m_DispCfg.label = m_Label
            End If
        End Set
    End Property

    Public ReadOnly Property DataIndex() As Byte
        Get
            ' Reading through a Nothing m_DispCfg throws, and 255 is returned in that case.
            Try
                Return m_DispCfg.data_idx
            Catch ex As Exception
                Return 255
            End Try
        End Get
    End Property

    Public Property DisplayIndex() As Byte
        Get
            Try
                Return m_DispCfg.display_idx
            Catch ex As Exception
                Return 255
            End Try
        End Get
        Set(ByVal Value As Byte)
            ' When m_DispCfg is Nothing, the assignment is silently dropped.
            Try
                m_DispCfg.display_idx = Value
            Catch
            End Try
        End Set
    End Property

    Public Property LowAlarmReqd() As Boolean
        Get
            Return (m_LowAlarmReqd)
        End Get
        Set(ByVal Value As Boolean)
            m_LowAlarmReqd = Value
        End Set
    End Property

    Public Property HighAlarmReqd() As Boolean
        Get
            Return (m_HighAlarmReqd)
        End Get
        Set(ByVal Value As Boolean)
            m_HighAlarmReqd = Value
        End Set
    End Property
    Public ReadOnly Property Description() As String
        Get
            Dim ret_str As String
            Dim idx As Integer
            Dim is_f_temp As Boolean = False
            Try
                ' Description repeats the range count, order and color repairs of ToString, so
                ' calling either one can change m_limit and colors.
                If m_limit Is Nothing Then
                    m_limit = EDM.Limits(m_DispCfg.limit_idx)
                End If

            Catch ex As Exception

            End Try

            Try
                ret_str = m_Label
                If EDM.Cfg.IsPrimary And PrimaryValue(CType(m_DispCfg.data_idx, EngArg)) Then
                    ret_str &= "(Primary)"
                End If
                ret_str &= ControlChars.CrLf
                ' Limit index 15 marks values as Fahrenheit. Each limit goes through F_to_C before
                ' the decimal scaling below.
                If m_DispCfg.limit_idx = 15 Then
                    is_f_temp = True
                End If

                ' Limit index 10 skips the range and color section completely, so only the label
                ' and units are written.
                If m_DispCfg.limit_idx <> 10 Then
                    If m_limit.RangeCnt < 2 Or m_limit.RangeCnt > 6 Then
                        ret_str &= "RANGE COUNT ERROR - Forcing to 0 - 100" & ControlChars.CrLf
                        m_limit.RangeCnt = 2
                        m_limit.RangeData(0) = 0
                        m_limit.RangeData(1) = 100
                    End If

                    For idx = 0 To m_limit.RangeCnt - 2
                        If m_limit.RangeData(idx) > m_limit.RangeData(idx + 1) Then
                            Dim swap As Object = m_limit.RangeData(idx + 1)
                            m_limit.RangeData(idx + 1) = m_limit.RangeData(idx)
                            m_limit.RangeData(idx) = CShort(swap)
                            ret_str &= ControlChars.CrLf & "RANGE DATA ERROR - Sorting" & ControlChars.CrLf
                        End If
                    Next
                    For idx = 0 To m_limit.RangeCnt - 2
                        Select Case m_DispCfg.colors(idx)
                            Case &HC0, &HC1, &HC2, &HC3, &HC4, &HC5
                                ' Got a valid color..
                            Case Else
                                ret_str &= "INVALID COLOR - Forcing clear"
                                m_DispCfg.colors(idx) = &HC0
                        End Select
                    Next
                    Dim temp As Integer

                    ret_str &= "Color Band Information:" + ControlChars.CrLf + "   "
                    For idx = 0 To m_limit.RangeCnt - 1
                        temp = m_limit.RangeData(idx)
                        If is_f_temp Then
                            temp = F_to_C(temp)
                        End If
                        If (m_DispCfg.dp_loc And DP_Flags.DP_BIT) > 0 Then
                            ret_str &= (temp / 10).ToString
                        Else
                            ret_str &= temp.ToString
                        End If
                        If idx < m_limit.RangeCnt - 1 Then
                            ret_str &= " <" & Me.ColorName(m_DispCfg.colors(idx)) & "> "
                        End If
                    Next
                    ret_str &= ControlChars.CrLf
                End If
                ret_str &= "Units = "
                For idx = 0 To 7
                    If m_DispCfg.units(idx) > 0 Then
                        ret_str &= Chr(m_DispCfg.units(idx))
                    End If
                Next
                ret_str &= ControlChars.CrLf
            Catch
            End Try
            Return ret_str
        End Get
    End Property
#End Region

#Region "Private methods"
    ''' <summary>
    ''' The flag is never cleared here. Data indexes that Globals.HighLimitRequired does not list keep
    ''' the current value, and turbines leave it untouched.
    ''' </summary>
    Private Sub SetHiLimitReqd()

        Try
            If m_Turbine Then
                Exit Sub
            End If
            ' Indexes that HighLimitRequired does not list, or a lookup that throws, leave the
            ' flag unchanged.
            If Globals.HighLimitRequired(m_DispCfg.data_idx) Then m_HighAlarmReqd = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetLoLimitReqd()

        Try
            If m_Turbine Then
                Exit Sub
            End If
            ' The same rule applies to the low flag. It can only change to True here, and it stays
            ' as set for unlisted indexes or a failed lookup.
            If Globals.LowLimitRequired(m_DispCfg.data_idx) Then m_LowAlarmReqd = True
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
' ----------------------------------------------------------------------------
#Region "Struct DisplayCfgData"
' ----------------------------------------------------------------------------
<Serializable()> Public Class DisplayCfgData
#Region "___Constants"
    ' Size in bytes of one analog channel's calibration data
    Public Const CAL_DATA_OFFSET As Short = 1
    Public Const DSP_CFG_DATA_SIZE As Short = 16
#End Region

#Region "___Structures"
    ' Layout of DspCfg struct to bytes in message from PC
    Public Enum DspCfgArgs
        ''' <summary>
        ''' Each value is a byte offset into the message. Colors take bytes 3 to 8 and Units take
        ''' bytes 9 to 16.
        ''' </summary>
        DataIndex = 0
        LimitIdx = 1
        DpLocation = 2
        Colors = 3
        Units = 9
    End Enum
#End Region

#Region "___Private Data"
    ''' <summary>
    ''' These are public fields. Gauge changes dp_loc and colors on this object directly.
    ''' </summary>
    Public label As String
    Public data_idx As Byte
    Public limit_idx As Byte
    Public dp_loc As Byte
    ''' <summary>
    ''' There are six band color codes, matching the most gaps that six limits can have.
    ''' </summary>
    Public colors(5) As Byte
    ''' <summary>
    ''' The units are eight character codes. The string constructors fill them from the text, and
    ''' ToString in Gauge treats zero as empty.
    ''' </summary>
    Public units(7) As Byte
    ''' <summary>
    ''' The display index is neither read by the byte-array constructor nor written by ToBytes.
    ''' </summary>
    Public display_idx As Byte
#End Region
#Region "___Methods"

    Public Sub New()

    End Sub
    Public Sub New(ByVal dindx As Byte, ByVal lindx As Byte, ByVal name As String, ByVal dp As Short, ByVal c0 As String, _
                      ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String, ByVal c5 As String, _
                      ByVal units_str As String)
        label = name
        data_idx = dindx
        limit_idx = lindx
        dp_loc = CByte(dp)
        colors(0) = ColorNoLookup(c0)
        colors(1) = ColorNoLookup(c1)
        colors(2) = ColorNoLookup(c2)
        colors(3) = ColorNoLookup(c3)
        colors(4) = ColorNoLookup(c4)
        colors(5) = ColorNoLookup(c5)
        Dim idx As Integer
        ' The loop stops after index 7, so only the first eight characters are kept. Shorter
        ' strings leave the remaining bytes at zero.
        For idx = 0 To units_str.Length - 1
            units(idx) = CByte(Asc(units_str.Substring(idx, 1)))
            If idx = 7 Then
                Exit For
            End If
        Next

    End Sub

    Public Sub New(ByVal DataIdx As Byte, ByVal LimitIdx As Byte, ByVal dp As Byte, ByVal color_array() As Byte, ByVal UnitStr As String)
        data_idx = DataIdx
        limit_idx = LimitIdx
        dp_loc = dp
        ' color_array must hold at least six bytes. The label is not set by this constructor.
        Array.Copy(color_array, 0, colors, 0, 6)
        UnitStr = UnitStr.PadRight(8, " "c)
        SetUnits(UnitStr)

    End Sub

    Public Sub New(ByVal Data() As Byte)
        ' Data must be at least 17 bytes long to reach the last unit byte. The label and display
        ' index are left at their defaults.
        data_idx = Data(CInt(DspCfgArgs.DataIndex))
        limit_idx = Data(CInt(DspCfgArgs.LimitIdx))
        dp_loc = Data(CInt(DspCfgArgs.DpLocation))
        Array.Copy(Data, CInt(DspCfgArgs.Colors), colors, 0, 6)

        Array.Copy(Data, CInt(DspCfgArgs.Units), units, 0, 8)
    End Sub

    Public Sub SetUnits(ByVal str As String)
        ' The string is padded to eight characters with spaces and then truncated to eight by the
        ' loop.
        str = str.PadRight(8)
        Dim idx As Integer
        For idx = 0 To 7
            units(idx) = CByte(Asc(str.Substring(idx, 1)))
        Next
    End Sub

    Public Function ToBytes() As Byte()
        Dim msg(16) As Byte
        msg(0) = data_idx
        msg(1) = limit_idx
        ' For versions below 107 only the decimal bits go out, and every flag bit is cleared in
        ' the message. The stored dp_loc is not changed.
        If EDM.Version < 107 Then
            msg(2) = CByte(dp_loc And DP_Flags.DP_BIT)
            ' Convert old V1.03 dp_loc to newer EDM comms version
        Else
            msg(2) = dp_loc
        End If
        Array.Copy(colors, 0, msg, 3, 6)
        Array.Copy(units, 0, msg, 9, 8)
        Return msg
    End Function

    Public Function Size() As Integer
        ' The whole message is built just to measure it, so Size always equals the length that
        ' ToBytes returns.
        Dim msg() As Byte = ToBytes()
        Size = msg.Length
    End Function

    Public Overrides Function ToString() As String
        Dim s As String
        Dim idx As Integer
        ' A missing label, or one with fewer than two characters after trimming, is replaced by
        ' GetLabel for the limit index.
        If label Is Nothing OrElse label.Trim.Length < 2 Then
            s = GetLabel(limit_idx) & ControlChars.Cr
        Else
            s = label
        End If
        s &= "Data Index =  " & data_idx & "|"
        s &= "Limit Index =  " & limit_idx & "|"
        s &= "Decimal Places =  " & (dp_loc And DP_Flags.DP_BIT) & "|"

        s &= ControlChars.Cr
        For idx = 0 To 5
            s &= ColorLookup(colors(idx)).ToString
        Next
        s &= ControlChars.Cr
        s &= "Units = "
        For idx = 0 To 7
            s &= Chr(units(idx))
        Next
        Return s

    End Function
#End Region

End Class
#End Region
