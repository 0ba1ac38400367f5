' EDMSim - stand-in for the EDM engine monitor itself (the instrument at the far end of the
' serial cable). The instrument is a device, not software of this project: this program does not
' rebuild its firmware. It only answers the serial protocol as EzCfg2 uses it, from state it
' keeps in memory, so that EzCfg2 and the tests can talk to "an EDM" on a machine without one.
'
' What it does:
' - Opens a pseudo-terminal through libc (posix_openpt/grantpt/unlockpt/ptsname), puts the slave
'   side in raw mode (cfmakeraw) and keeps a slave fd of its own open, so the master never sees
'   EIO while EzCfg2 closes and reopens the port (FindEDM, baud switch, ExpertCal).
' - Prints the slave path as the first line on stdout. Given a path on the command line, it first
'   makes a symlink at that path pointing to the slave (an old link there is replaced).
' - Then prints one line per command received ("CMD $A", "CMD $T121424153045",
'   "CMD $BW +268 bytes", ...), which tests can read. Bare CR polls are not logged. A command
'   with something to say gets a second line "NOTE <command>: <text>" (ignored, unknown, the
'   clock set by $T, records erased by $ZAP, a wrong unlock key); lines the unit does not take
'   as commands are logged as "IGNORED ...".
' - "-turbine" on the command line makes it a turbine unit (cfg2 &H4 set, turbine records).
'
' State: a 268-byte configuration block (40-byte calibration header + 228-byte payload, VER 107)
' held as NVRAM plus a working buffer; 28 limit records (13 B), 28 display records (17 B), 28
' labels (8 B) and the 40-byte display table, each with a committed copy ($GW4A); hour meters;
' key serial number; OAT, amps, MAP and fuel level sensor readings; data log record count; clock.
' Every reply is computed from that state, and writes change it.
'
' Protocol rules kept: a bare CR is answered at once with exactly one "?"; nothing is ever echoed
' and "?" is never sent otherwise (except as the reply to "$?"). After $BW, $MW and $GW.. the
' next bytes are taken by count, not by line, since they may hold CR, "$" or "?".

Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text

Module Program

#Region "libc"
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const TCSANOW As Integer = 0

    <DllImport("libc", SetLastError:=True)>
    Private Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True, EntryPoint:="open")>
    Private Function sys_open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function tcgetattr(fd As Integer, <[In](), Out()> termios As Byte()) As Integer
    End Function
    <DllImport("libc")>
    Private Sub cfmakeraw(<[In](), Out()> termios As Byte())
    End Sub
    <DllImport("libc", SetLastError:=True)>
    Private Function tcsetattr(fd As Integer, action As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True, EntryPoint:="read")>
    Private Function sys_read(fd As Integer, <[In](), Out()> buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True, EntryPoint:="write")>
    Private Function sys_write(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function symlink(target As String, linkpath As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)>
    Private Function unlink(path As String) As Integer
    End Function
#End Region

#Region "Instrument state"
    Private Const HeaderSize As Integer = 40
    Private Const BlockSize As Integer = 268

    ' Identity, as $V and $J report it.
    Private VerMajor As Integer = 107
    Private BuildNo As Integer = 860
    Private BetaNo As Integer = 0
    Private DspVer As Integer = 1
    Private FflwVer As Integer = 1
    Private KeyValue As Integer = 0         ' 0 = non-primary, 1 = read-only, 2 = read-write
    Private KeyType As String = "E"         ' P, T or E
    Private KeySN As Integer = 0
    Private CalMode As Boolean = False      ' $? answers "!" in calibration mode

    ' Configuration block: NVRAM and the working buffer ($NR, $BR, $BW, $NW).
    Private Nvram(BlockSize - 1) As Byte
    Private Work(BlockSize - 1) As Byte

    ' Gauge records as the program writes them ($GW..), and the copies committed by $GW4A.
    Private LimitRecs(27)() As Byte
    Private DispRecs(27)() As Byte
    Private LabelRecs(27)() As Byte
    Private TableRec(0)() As Byte
    Private SavedLimits()() As Byte
    Private SavedDisp()() As Byte
    Private SavedLabels()() As Byte
    Private SavedTable()() As Byte

    ' Hour meters in seconds: 0 = EDM, 1 = airframe, 2 = engine.
    Private Hobbs() As Integer = {4444200, 3960000, 1800000}

    ' Sensor readings the unit "sees".
    Private RawOat As Integer = 21          ' OAT sensor, deg C before the reference adjustment
    Private RawAmps1 As Integer = 2051      ' amps channel readings taken by $A as zero
    Private RawAmps2 As Integer = 2046
    Private RawMap As Integer = 2015        ' MAP channel reading taken by $P
    Private FuelRdgL As Integer = 610       ' fuel level readings reported by $R
    Private FuelRdgR As Integer = 600

    Private LogRecords As Integer = 57      ' data log records; $ZAP erases them
    Private ClockOffset As TimeSpan = TimeSpan.Zero
    Private BaudRate As Integer = 19200     ' a pty ignores it; kept for the log only
    Private Seed(3) As Byte                 ' last $MR seed
    Private Unlocked As Boolean = False
    Private Rng As New Random(900)
#End Region

#Region "Port and input state"
    Private Master As Integer = -1
    Private SlaveFd As Integer = -1
    Private SlavePath As String

    Private LineBuf As New StringBuilder
    Private LineBad As Boolean = False
    Private RawCmd As String = Nothing
    Private RawBuf() As Byte
    Private RawCount As Integer
    Private SilentUntil As DateTime = DateTime.MinValue
#End Region

    Function Main(args() As String) As Integer
        Dim turbine As Boolean = False
        Dim linkPath As String = Nothing
        For Each a As String In args
            If a = "-turbine" Then
                turbine = True
            ElseIf a.StartsWith("-") Then
                Console.Error.WriteLine("usage: EDMSim [-turbine] [link-path]")
                Return 2
            Else
                linkPath = a
            End If
        Next

        SeedState(turbine)
        If Not OpenPty() Then Return 1
        If linkPath IsNot Nothing Then
            unlink(linkPath)
            If symlink(SlavePath, linkPath) <> 0 Then
                Console.Error.WriteLine("EDMSim: cannot make link " & linkPath & " (errno " & Marshal.GetLastWin32Error() & ")")
                Return 1
            End If
        End If
        Log(SlavePath)

        Dim buf(511) As Byte
        Do
            Dim n As Integer = sys_read(Master, buf, New IntPtr(buf.Length)).ToInt32()
            If n <= 0 Then
                Threading.Thread.Sleep(20)
                Continue Do
            End If
            For i As Integer = 0 To n - 1
                OnByte(buf(i))
            Next
        Loop
    End Function

    Private Function OpenPty() As Boolean
        Master = posix_openpt(O_RDWR Or O_NOCTTY)
        If Master < 0 OrElse grantpt(Master) <> 0 OrElse unlockpt(Master) <> 0 Then
            Console.Error.WriteLine("EDMSim: cannot open a pseudo-terminal (errno " & Marshal.GetLastWin32Error() & ")")
            Return False
        End If
        SlavePath = Marshal.PtrToStringAnsi(ptsname(Master))
        ' Our own slave fd keeps the pty alive while the program has the port closed.
        SlaveFd = sys_open(SlavePath, O_RDWR Or O_NOCTTY)
        If SlaveFd < 0 Then
            Console.Error.WriteLine("EDMSim: cannot open " & SlavePath)
            Return False
        End If
        Dim t(255) As Byte     ' larger than struct termios
        If tcgetattr(SlaveFd, t) <> 0 Then Return False
        cfmakeraw(t)
        If tcsetattr(SlaveFd, TCSANOW, t) <> 0 Then Return False
        Return True
    End Function

    Private Sub Log(s As String)
        Console.Out.WriteLine(s)
        Console.Out.Flush()
    End Sub

    Private Sub Send(data() As Byte)
        Dim done As Integer = 0
        Dim tries As Integer = 0
        While done < data.Length
            Dim part(data.Length - done - 1) As Byte
            Array.Copy(data, done, part, 0, part.Length)
            Dim n As Integer = sys_write(Master, part, New IntPtr(part.Length)).ToInt32()
            If n > 0 Then
                done += n
            Else
                tries += 1
                If tries > 100 Then
                    Log("ERROR write failed")
                    Return
                End If
                Threading.Thread.Sleep(5)
            End If
        End While
    End Sub

    Private Sub Send(s As String)
        Send(Encoding.ASCII.GetBytes(s))
    End Sub

#Region "Input"
    Private Sub OnByte(b As Byte)
        If DateTime.Now < SilentUntil Then Return     ' resetting after $ZOT

        If RawCmd IsNot Nothing Then
            RawBuf(RawCount) = b
            RawCount += 1
            If RawCount = RawBuf.Length Then
                Dim cmd As String = RawCmd
                RawCmd = Nothing
                RawDone(cmd, RawBuf)
            End If
            Return
        End If

        If b = 13 Then
            Dim line As String = LineBuf.ToString()
            Dim bad As Boolean = LineBad
            LineBuf.Clear()
            LineBad = False
            If bad Then
                Log("IGNORED non-text line")
            ElseIf line.Length = 0 Then
                Send("?")                          ' readiness poll
            ElseIf line.StartsWith("$") Then
                RunCommand(line)
            Else
                Log("IGNORED " & line)
            End If
        ElseIf b = 10 Then
            ' LF is not part of the protocol; dropped.
        ElseIf b < 32 OrElse b > 126 OrElse LineBuf.Length >= 64 Then
            LineBad = True
        Else
            LineBuf.Append(ChrW(b))
        End If
    End Sub

    ' Take the next n bytes raw, for cmd.
    Private Sub ExpectRaw(cmd As String, n As Integer)
        RawCmd = cmd
        ReDim RawBuf(n - 1)
        RawCount = 0
    End Sub
#End Region

#Region "Commands"
    Private Sub RunCommand(cmd As String)
        Dim logIt As Boolean = True
        Dim note As String = ""

        If cmd = "$?" Then
            Send(If(CalMode, "!", "?"))
        ElseIf cmd = "$V" Then
            Send("VER " & VerMajor & " BLD " & BuildNo & " BETA " & BetaNo & " DSP " & DspVer & " FFLW " & FflwVer & vbCrLf)
        ElseIf cmd = "$J" Then
            If VerMajor * 1000 + BuildNo > 107827 Then
                Send("$J" & KeyValue & KeyType)
            Else
                Send("$J" & KeyValue)                  ' older 3-byte form
            End If
        ElseIf cmd = "$ZOT" Then
            ResetUnit()
        ElseIf cmd = "$DBH" Then
            BaudRate = 115200
            Send("$DBH" & vbCr)                     ' accept 115200 (a pty ignores the rate)
        ElseIf cmd.StartsWith("$DB") Then
            note = "rate confirmation, no reply"
        ElseIf cmd = "$NR" Then
            Work = CType(Nvram.Clone(), Byte())
        ElseIf cmd = "$BR" Then
            Dim frame(Work.Length + 1) As Byte
            frame(0) = 2
            Array.Copy(Work, 0, frame, 1, Work.Length)
            frame(frame.Length - 1) = 3
            Send(frame)
        ElseIf cmd = "$BW" Then
            ExpectRaw(cmd, Work.Length)
            logIt = False
        ElseIf cmd = "$NW" Then
            Nvram = CType(Work.Clone(), Byte())
        ElseIf cmd = "$MR" Then
            Rng.NextBytes(Seed)
            Send(CType(Seed.Clone(), Byte()))
        ElseIf cmd = "$MW" Then
            ExpectRaw(cmd, 4)
            logIt = False
        ElseIf cmd.StartsWith("$HR") AndAlso cmd.Length = 4 Then
            Dim sel As Integer = AscW(cmd(3)) - AscW("0"c)
            If sel >= 0 AndAlso sel <= 2 Then
                Send(Hobbs(sel).ToString(CultureInfo.InvariantCulture) & vbCrLf)
            Else
                note = "ignored"
            End If
        ElseIf cmd.StartsWith("$HW") AndAlso cmd.Length > 4 Then
            Dim sel As Integer = AscW(cmd(3)) - AscW("0"c)
            Dim secs As Integer
            If (sel = 1 OrElse sel = 2) AndAlso Integer.TryParse(cmd.Substring(4).Trim(), secs) AndAlso secs >= 0 Then
                Hobbs(sel) = secs
            Else
                note = "ignored"
            End If
        ElseIf cmd.StartsWith("$T") Then
            Dim t As DateTime
            If DateTime.TryParseExact(cmd.Substring(2), "MMddyyHHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, t) Then
                ClockOffset = t - DateTime.Now
                note = "clock " & t.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Else
                note = "ignored"
            End If
        ElseIf cmd = "$SR" Then
            Send(UnitSN().ToString("00000", CultureInfo.InvariantCulture) & vbCrLf)
        ElseIf cmd = "$sR" Then
            Send(KeySN.ToString("00000", CultureInfo.InvariantCulture) & vbCrLf)
        ElseIf cmd.StartsWith("$S") OrElse cmd.StartsWith("$s") Then
            Dim sn As Integer
            If cmd.Length = 7 AndAlso IsDigits(cmd.Substring(2)) AndAlso Integer.TryParse(cmd.Substring(2), sn) AndAlso sn <= 32767 Then
                If cmd(1) = "S"c Then
                    SetHeaderWord(15, sn)            ' ser_num lives in the calibration header
                Else
                    KeySN = sn
                End If
            Else
                note = "ignored"
            End If
        ElseIf cmd = "$O?" Then
            Dim oat As Integer = Math.Max(-99, Math.Min(999, OatReading()))
            Send(oat.ToString(CultureInfo.InvariantCulture).PadLeft(3))
        ElseIf cmd = "$O+" Then
            SetHeaderWord(14, GetWord(Nvram, 28) + 1)   ' reft_val
        ElseIf cmd = "$O-" Then
            SetHeaderWord(14, GetWord(Nvram, 28) - 1)
        ElseIf cmd = "$A" Then
            SetPayloadWord(&H1C, RawAmps1)             ' amps1_rdg: zero reading
            SetPayloadWord(&H62, RawAmps2)             ' amps2_rdg
        ElseIf cmd = "$P?" Then
            Send("MAP VAL" & GetWord(Nvram, HeaderSize + &H50).ToString("000", CultureInfo.InvariantCulture) & vbLf)
        ElseIf cmd = "$P" Then
            SetPayloadWord(&H4E, RawMap)               ' map_rdg at the present map_val
        ElseIf cmd.StartsWith("$P") AndAlso IsDigits(cmd.Substring(2)) AndAlso cmd.Length <= 6 Then
            SetPayloadWord(&H4E, RawMap)               ' map_rdg
            SetPayloadWord(&H50, Integer.Parse(cmd.Substring(2), CultureInfo.InvariantCulture)) ' map_val
        ElseIf cmd = "$R" Then
            Dim r As String = FuelRdgL.ToString("0000", CultureInfo.InvariantCulture) & FuelRdgR.ToString("0000", CultureInfo.InvariantCulture)
            If VerMajor * 1000 + BuildNo < 107820 Then r &= "0000"     ' older units send 12 bytes
            Send(r)
        ElseIf cmd = "$ZAP" Then
            note = LogRecords & " data log records erased"
            LogRecords = 0
        ElseIf cmd = "$GW4A" Then
            CommitGauges()
        ElseIf cmd.StartsWith("$GR") OrElse cmd.StartsWith("$GW") Then
            Dim recs()() As Byte = Nothing
            Dim idx As Integer = RecordIndex(cmd, recs)
            If idx < 0 Then
                note = "ignored"
            ElseIf cmd(2) = "R"c Then
                Send(CType(recs(idx).Clone(), Byte()))
            Else
                ExpectRaw(cmd, recs(idx).Length)
                logIt = False
            End If
        Else
            note = "unknown"
        End If

        If logIt Then Log("CMD " & cmd)
        If note <> "" Then Log("NOTE " & cmd & ": " & note)
    End Sub

    ' Data taken by count after $BW, $MW or $GW.. has arrived.
    Private Sub RawDone(cmd As String, data() As Byte)
        Dim note As String = ""
        If cmd = "$BW" Then
            Work = CType(data.Clone(), Byte())
        ElseIf cmd = "$MW" Then
            Dim ok As Boolean = True
            For i As Integer = 0 To 3
                If data(i) <> (Seed(i) Xor &HFF) Then ok = False
            Next
            Unlocked = ok
            If ok Then
                Send("OK" & vbCrLf)
            Else
                Send("ERR" & vbCrLf)
                note = "wrong key, not unlocked"
            End If
        Else
            Dim recs()() As Byte = Nothing
            Dim idx As Integer = RecordIndex(cmd, recs)
            recs(idx) = CType(data.Clone(), Byte())
        End If
        Log("CMD " & cmd & " +" & data.Length & " bytes")
        If note <> "" Then Log("NOTE " & cmd & ": " & note)
    End Sub

    ' "$GR1C" -> limit record 2; "$GW6A" -> display record 14; "$GR5\" -> label 27;
    ' "$GR0A" -> the display table. Returns -1 for anything else.
    Private Function RecordIndex(cmd As String, ByRef recs()() As Byte) As Integer
        If cmd.Length <> 5 Then Return -1
        Dim n As Integer = AscW(cmd(4)) - AscW("A"c)
        Select Case cmd(3)
            Case "0"c
                recs = TableRec
                If n = 0 Then Return 0
            Case "1"c
                recs = LimitRecs
                If n >= 0 AndAlso n < 14 Then Return n
            Case "2"c
                recs = LimitRecs
                If n >= 0 AndAlso n < 14 Then Return n + 14
            Case "3"c
                recs = DispRecs
                If n >= 0 AndAlso n < 14 Then Return n
            Case "6"c
                recs = DispRecs
                If n >= 0 AndAlso n < 14 Then Return n + 14
            Case "5"c
                recs = LabelRecs
                If n >= 0 AndAlso n < 28 Then Return n
        End Select
        Return -1
    End Function

    ' $ZOT: the unit restarts. The working buffer is reloaded from NVRAM, uncommitted gauge
    ' records are lost, the unlock ends, and the unit does not listen for a moment (the program
    ' waits 5 s after sending $ZOT).
    Private Sub ResetUnit()
        Work = CType(Nvram.Clone(), Byte())
        LimitRecs = CopyRecords(SavedLimits)
        DispRecs = CopyRecords(SavedDisp)
        LabelRecs = CopyRecords(SavedLabels)
        TableRec = CopyRecords(SavedTable)
        Unlocked = False
        BaudRate = 19200
        SilentUntil = DateTime.Now.AddSeconds(1)
    End Sub

    Private Sub CommitGauges()
        SavedLimits = CopyRecords(LimitRecs)
        SavedDisp = CopyRecords(DispRecs)
        SavedLabels = CopyRecords(LabelRecs)
        SavedTable = CopyRecords(TableRec)
    End Sub

    Private Function CopyRecords(src()() As Byte) As Byte()()
        Dim dst(src.Length - 1)() As Byte
        For i As Integer = 0 To src.Length - 1
            dst(i) = CType(src(i).Clone(), Byte())
        Next
        Return dst
    End Function

    Private Function UnitSN() As Integer
        Return GetWord(Nvram, 30)
    End Function

    ' OAT shown = sensor + (reft_val - reft_rdg), header words 14 and 13.
    Private Function OatReading() As Integer
        Return RawOat + GetWord(Nvram, 28) - GetWord(Nvram, 26)
    End Function

    Private Function IsDigits(s As String) As Boolean
        If s.Length = 0 Then Return False
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function
#End Region

#Region "Block helpers"
    Private Function GetWord(a() As Byte, pos As Integer) As Integer
        Dim v As Integer = a(pos) * 256 + a(pos + 1)
        If v > 32767 Then v -= 65536
        Return v
    End Function

    Private Sub PutWord(a() As Byte, pos As Integer, v As Integer)
        a(pos) = CByte((v >> 8) And &HFF)
        a(pos + 1) = CByte(v And &HFF)
    End Sub

    Private Sub PutText(a() As Byte, pos As Integer, s As String, len As Integer)
        For i As Integer = 0 To len - 1
            a(pos + i) = If(i < s.Length, CByte(AscW(s(i))), CByte(32))
        Next
    End Sub

    ' The unit's own changes (SN, OAT reference, calibrations) go to NVRAM and the working buffer.
    Private Sub SetHeaderWord(word As Integer, v As Integer)
        PutWord(Nvram, word * 2, v)
        PutWord(Work, word * 2, v)
    End Sub

    Private Sub SetPayloadWord(offset As Integer, v As Integer)
        PutWord(Nvram, HeaderSize + offset, v)
        PutWord(Work, HeaderSize + offset, v)
    End Sub
#End Region

#Region "Initial state"
    ' A configured unit whose block passes the program's own checks (CfgIsValid for piston).
    Private Sub SeedState(turbine As Boolean)
        Dim b(BlockSize - 1) As Byte

        ' Calibration header (big-endian words): gain/offset sets for the three analog groups,
        ' OAT reference, serial number, version.
        For g As Integer = 0 To 2
            PutWord(b, (g * 4 + 0) * 2, 2048)    ' gNp0
            PutWord(b, (g * 4 + 1) * 2, 2048)    ' gNn0
            PutWord(b, (g * 4 + 2) * 2, 10000)   ' gNcal
            PutWord(b, (g * 4 + 3) * 2, 4095)    ' gNfs
        Next
        PutWord(b, 13 * 2, 21)      ' reft_rdg
        PutWord(b, 14 * 2, 21)      ' reft_val
        PutWord(b, 15 * 2, 1234)    ' ser_num
        PutWord(b, 16 * 2, 107)     ' version

        ' Payload, offsets after the header. Stored values; the program's scale is in comments.
        Dim W As Action(Of Integer, Integer) = Sub(off As Integer, v As Integer) PutWord(b, HeaderSize + off, v)
        Dim B1 As Action(Of Integer, Integer) = Sub(off As Integer, v As Integer) b(HeaderSize + off) = CByte(v And &HFF)

        W(&H0, &H783F)              ' cfg0: CHT1-4, EGT1-4, AMP1, BAT1
        W(&H2, &HFE10)              ' cfg1: FUELP, MAP, OILP, EGT in F, FUELF, RPM, OAT, OILT
        W(&H4, If(turbine, &H1F, &H418))    ' cfg2: 4 cyl for RPM, LVLL, LVLR; turbine: +Turbine, Ng, Np
        W(&H6, If(turbine, &H1100, 0))      ' cfg3: turbine: ITT, torque
        W(&H8, 5)                   ' amp_lim x5 = 25
        B1(&HC, 48)                 ' bat_lo x5 = 240
        B1(&HD, 60)                 ' bat_hi x5 = 300
        B1(&H10, 90)                ' hi_cht x5 = 450
        B1(&H11, 50)                ' egt_dif x10 = 500
        B1(&H12, 1)                 ' fp_lo x5 = 5 (transducer 1)
        B1(&H13, 16)                ' fp_hi x5 = 80
        W(&H14, 410)                ' fuelp_rdg
        W(&H18, 125)                ' hp_c
        W(&H1A, 2950)               ' kf1
        W(&H1C, 2048)               ' amps1_rdg
        W(&H1E, 10)                 ' low_end
        W(&H20, 10)                 ' low_rem x10 = 100
        For i As Integer = 0 To 4   ' fuel tables: (val, rdg) x 5 per tank
            W(&H22 + i * 4, i * 5)
            W(&H24 + i * 4, 150 + i * 230)
            W(&H36 + i * 4, i * 5)
            W(&H38 + i * 4, 140 + i * 230)
        Next
        W(&H4A, 40)                 ' main_tank
        W(&H4C, 64)                 ' map_lim x5 = 320
        W(&H4E, 2010)               ' map_rdg
        W(&H50, 299)                ' map_val
        PutText(b, HeaderSize + &H52, "N900EZ", 8)      ' tail_no
        B1(&H5C, 20)                ' oilt_lo x5 = 100
        B1(&H5D, 46)                ' oilt_hi x5 = 230
        B1(&H5E, 10)                ' oilp_lo
        B1(&H5F, 100)               ' oilp_hi
        W(&H60, 400)                ' oilp_rdg
        W(&H62, 2048)               ' amps2_rdg
        W(&H66, 2500)               ' p5v_rdg
        W(&H6A, 3)                  ' rectime x2 = 6
        W(&H6C, 270)                ' rpm_hi x10 = 2700
        W(&H6E, 150)                ' rpm_hobs x10 = 1500
        W(&H70, 270)                ' rpm_lim x10 = 2700
        W(&H72, 4)                  ' scanrate
        W(&H74, 180)                ' hpwr_val
        B1(&H76, 165)               ' hi_tit x10 = 1650
        B1(&H77, 12)                ' hi_cld x5 = 60
        B1(&H78, 1)                 ' fuel sensor type: resistive
        B1(&H79, 5)                 ' fuel sensor points
        PutText(b, HeaderSize + &H9A, "EXPERIMENTAL", 20)  ' aircraft type (cfg7 not primary)
        If turbine Then
            W(&HB4, 1970)           ' trq_lim
            W(&HB6, 4200)           ' Ng_constant
            W(&HB8, 1040)           ' Ng_lim, tenths of % as the NG gauge holds it (104.0)
            W(&HBA, 2000)           ' n2_lim
            W(&HBC, 800)            ' itt_lim
            W(&HD4, 1000)           ' Ng_low_lim, tenths (100.0)
            W(&HD8, 2000)           ' np_100pct
        End If
        W(&HD0, 60)                 ' cdt_lim x5 = 300
        B1(&HDA, 50)                ' low level alarm L
        B1(&HDB, 50)                ' low level alarm R

        Nvram = b
        Work = CType(b.Clone(), Byte())

        If turbine Then SeedTurbineGauges() Else SeedPistonGauges()
        CommitGauges()
    End Sub

    Private GaugeRecs(27)() As Byte
    Private GaugeMapIdx(27) As Integer

    ' One gauge, stored at its limit index i: limit record (count + big-endian points), display
    ' record (data_idx, limit_idx, dp_loc, 6 colours, 8 unit chars) and label.
    ' colors: C clear, G green, Y yellow, R red, W white, B blue.
    Private Sub Gauge(i As Integer, dataIdx As Integer, mapIdx As Integer, label As String, dp As Integer,
                      colors As String, units As String, ParamArray pts() As Integer)
        Dim lim(12) As Byte
        lim(0) = CByte(pts.Length)
        For k As Integer = 0 To pts.Length - 1
            PutWord(lim, 1 + k * 2, pts(k))
        Next
        LimitRecs(i) = lim

        Dim d(16) As Byte
        d(0) = CByte(dataIdx)
        d(1) = CByte(i)
        d(2) = CByte(dp)
        For k As Integer = 0 To 5
            d(3 + k) = CByte(&HC0 + "CGYRWB".IndexOf(colors(k)))
        Next
        PutText(d, 9, units, 8)
        GaugeRecs(i) = d

        Dim l(7) As Byte
        PutText(l, 0, label, 8)
        LabelRecs(i) = l
        GaugeMapIdx(i) = mapIdx
    End Sub

    ' Values from the program's piston defaults (PistonDisplay.vb, EGT in F, 4 cylinders, model 900),
    ' with the alarm points matching the payload above.
    Private Sub SeedPistonGauges()
        Gauge(0, 0, 0, "AMPS", 20, "RGRCCW", "AMPS", -25, 0, 25, 25)
        Gauge(1, 1, 2, "VOLTS", 1, "RYGRCW", "VDC", 240, 240, 260, 300, 300)
        Gauge(2, 2, 10, "CDT", 0, "GRCCCW", "DEG", 100, 300, 350)
        Gauge(3, 3, 4, "CHT", 0, "GYRCCW", "DEG", 250, 425, 450, 500)
        Gauge(4, 9, 11, "CLD", 0, "GRCCCW", "DEG/MIN", 0, 60, 100)
        Gauge(5, 10, 13, "DIF", 0, "GRCCCW", "DEG", 0, 500, 700)
        Gauge(6, 11, 14, "EGT", 0, "GYRCCW", "DEG", 850, 1550, 1650, 1700)
        Gauge(7, 17, 22, "FUEL-FLW", 1, "RGCCCW", "GPH", 0, 10, 250)
        Gauge(8, 18, 21, "FUEL-P", 1, "RGRCCW", "PSI", 0, 5, 80, 100)
        Gauge(9, 19, 12, "HCHT", 0, "GYRCCW", "DEG", 250, 450, 475, 500)
        Gauge(10, 20, 23, "HP", 0, "GCCCCW", "% HP", 0, 199)
        Gauge(11, 21, 24, "IAT", 0, "GRCCCW", "DEG", 100, 300, 350)
        Gauge(12, 22, 25, "LEFT", 1, "RGCCCW", "GAL", 0, 50, 375)
        Gauge(13, 23, 32, "RIGHT", 1, "RGCCCW", "GAL", 0, 50, 375)
        Gauge(14, 24, 27, "MAP", 1, "GRCCCW", "in Hg", 150, 320, 350)
        Gauge(15, 25, 29, "OAT", 128, "GGGCCW", "DEG", -50, 27, 32, 100)
        Gauge(16, 26, 30, "OIL-T", 0, "YGRCCW", "DEG", 100, 100, 230, 250)
        Gauge(17, 27, 31, "OIL-P", 0, "RYGYRW", "PSI", 0, 10, 30, 80, 100, 100)
        Gauge(18, 28, 33, "FUEL REM", 1, "RGCCCW", "GAL", 0, 100, 750)
        Gauge(19, 29, 36, "RPM", 0, "GRCCCW", "", 2000, 2700, 2700)
        Gauge(20, 30, 37, "TIT", 0, "GYRCCW", "DEG", 850, 1550, 1650, 1700)
        Gauge(21, 31, 39, "FUEL USD", 1, "GCCCCW", "GAL", 0, 1000)
        Gauge(22, 32, 20, "ENDURNCE", 1, "RGCCCW", "MIN", 0, 10, 150)
        Gauge(23, 33, 28, "MPG", 1, "GCCCCW", "MPG", 0, 1000)
        Gauge(24, 34, 34, "FUEL REQ", 1, "GCCCCW", "GAL", 0, 1000)
        Gauge(25, 35, 35, "FUEL RES", 1, "RGCCCW", "GAL", 0, 100, 1000)
        Gauge(26, 255, 255, "Spare1", 1, "RGCCCW", "", 0, 100)
        Gauge(27, 255, 255, "Spare2", 1, "RGCCCW", "", 0, 100)

        ' Display slots 0-13 (the default piston layout), then the other gauges in slots 14-27.
        Dim order() As Integer = {16, 17, 8, 1, 0, 15, 7, 12, 13, 19, 14, 10, 6, 3,
                                  2, 4, 5, 9, 11, 18, 20, 21, 22, 23, 24, 25, 26, 27}
        For slot As Integer = 0 To 27
            DispRecs(slot) = CType(GaugeRecs(order(slot)).Clone(), Byte())
        Next

        ' Display table: the map index of each displayed gauge, then the unused indices ascending.
        Dim t(39) As Byte
        Dim used(255) As Boolean
        For slot As Integer = 0 To 13
            t(slot) = CByte(GaugeMapIdx(order(slot)))
            used(t(slot)) = True
        Next
        Dim nextIdx As Integer = 0
        For slot As Integer = 14 To 39
            While used(nextIdx)
                nextIdx += 1
            End While
            t(slot) = CByte(nextIdx)
            nextIdx += 1
        Next
        TableRec(0) = t
    End Sub

    ' Turbine: every slot shows the gauge of the same index (TURB_DATA order in Globals.vb).
    Private Sub SeedTurbineGauges()
        Gauge(0, 0, 0, "AMPS1", 0, "RGRCCW", "AMPS", -25, 0, 25, 25)
        Gauge(1, 1, 1, "AMPS2", 0, "RGRCCW", "AMPS", -25, 0, 25, 25)
        Gauge(2, 2, 2, "ENDURNCE", 0, "RGCCCW", "MIN", 0, 10, 150)
        Gauge(3, 3, 3, "FUEL-FLW", 1, "RGCCCW", "GPH", 0, 50, 1000)
        Gauge(4, 4, 4, "FUEL-P", 0, "RGRCCW", "PSI", 0, 5, 80, 100)
        Gauge(5, 5, 5, "ITT", 0, "GYRCCW", "DEG", 200, 700, 800, 900)
        Gauge(6, 6, 6, "LEFT", 1, "RGCCCW", "GAL", 0, 50, 1000)
        Gauge(7, 7, 7, "RIGHT", 1, "RGCCCW", "GAL", 0, 50, 1000)
        Gauge(8, 8, 8, "MPG", 1, "GCCCCW", "MPG", 0, 1000)
        Gauge(9, 9, 9, "NG", 1, "GYRCCW", "%", 0, 1000, 1040, 1100)
        Gauge(10, 10, 10, "NP", 0, "GYRCCW", "RPM", 0, 1900, 2000, 2200)
        Gauge(11, 11, 11, "OAT", 128, "GGGCCW", "DEG", -50, 27, 32, 100)
        Gauge(12, 12, 12, "OIL-T", 0, "YGRCCW", "DEG", 0, 100, 230, 250)
        Gauge(13, 13, 13, "OIL-P", 0, "RGRCCW", "PSI", 0, 10, 100, 150)
        Gauge(14, 14, 14, "% POWER", 0, "GRCCCW", "%", 0, 100, 120)
        Gauge(15, 15, 15, "FUEL REM", 1, "RGCCCW", "GAL", 0, 100, 750)
        Gauge(16, 16, 16, "FUEL REQ", 1, "GCCCCW", "GAL", 0, 1000)
        Gauge(17, 17, 17, "FUEL RES", 1, "RGCCCW", "GAL", 0, 100, 1000)
        Gauge(18, 18, 18, "TORQUE", 0, "GYRCCW", "FT-LB", 0, 1500, 1970, 2200)
        Gauge(19, 19, 19, "FUEL USD", 1, "GCCCCW", "GAL", 0, 1000)
        Gauge(20, 20, 20, "VOLTS1", 1, "RYGRCW", "VDC", 240, 240, 260, 300, 300)
        Gauge(21, 21, 21, "VOLTS2", 1, "RYGRCW", "VDC", 240, 240, 260, 300, 300)
        For i As Integer = 22 To 27
            Gauge(i, i, i, "SPARE" & (i - 21), 1, "RGCCCW", "", 0, 100)
        Next
        For slot As Integer = 0 To 27
            DispRecs(slot) = CType(GaugeRecs(slot).Clone(), Byte())
        Next
        Dim t(39) As Byte
        For slot As Integer = 0 To 39
            t(slot) = CByte(slot)
        Next
        TableRec(0) = t
    End Sub
#End Region

End Module
