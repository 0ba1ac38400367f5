Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports System.Threading

' Drives EDMComm.ComPort (through the CommBase stand-in) against a pseudo-terminal whose master
' end is played by a tiny fake instrument in this file.
Public Class ComPortTests

    ' A pty pair: the test keeps the master and one slave descriptor (set to raw mode).
    Friend Class Pty
        Implements IDisposable
        ''' <summary>
        ''' Descriptor of the pty's master end, which the fake instrument reads and writes in place
        ''' of the instrument.
        ''' </summary>
        Public Master As Integer
        ''' <summary>
        ''' Slave descriptor the test holds for the whole run, so the pty pair stays open while the
        ''' port under test closes and reopens on the same path.
        ''' </summary>
        Public Slave As Integer
        Public SlavePath As String

        ''' <summary>
        ''' Follows the POSIX order for opening a pty: open the master, grant and unlock its slave,
        ''' read the slave's name, then open the slave. The slave is set to raw mode so no byte is
        ''' echoed, turned into a line ending or taken as a control character on its way through.
        ''' </summary>
        Public Sub New()
            Master = posix_openpt(&H102) ' O_RDWR | O_NOCTTY
            Assert.True(Master >= 0, "posix_openpt failed")
            Assert.Equal(0, grantpt(Master))
            Assert.Equal(0, unlockpt(Master))
            SlavePath = Marshal.PtrToStringAnsi(ptsname(Master))
            Slave = open(SlavePath, &H102)
            ' A buffer larger than the native termios structure; cfmakeraw edits it in place, so
            ' the test never needs the structure's layout.
            Dim tio(255) As Byte
            Assert.Equal(0, tcgetattr(Slave, tio))
            cfmakeraw(tio)
            ' Action 0 applies the raw settings at once.
            Assert.Equal(0, tcsetattr(Slave, 0, tio))
        End Sub

        Public Sub Write(data As Byte())
            c_write(Master, data, New IntPtr(data.Length))
        End Sub

        ' Waits up to ms for data on the master; returns what arrived (maybe nothing).
        Public Function Read(ms As Integer) As Byte()
            ' Events 1 asks poll for readable data only.
            Dim p As New PollFd With {.fd = Master, .events = 1}
            ' Zero means the wait timed out and a negative value is an error; either way the
            ' caller gets an empty array, never Nothing.
            If poll(p, 1, ms) <= 0 Then Return New Byte() {}
            Dim buf(1023) As Byte
            Dim n As Integer = c_read(Master, buf, New IntPtr(buf.Length)).ToInt32()
            If n <= 0 Then Return New Byte() {}
            ' Trims the 1024-byte buffer to what arrived, so a 13-byte read returns exactly 13
            ' bytes.
            ReDim Preserve buf(n - 1)
            Return buf
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            close(Slave)
            close(Master)
        End Sub

        ''' <summary>
        ''' Sequential layout makes the fields match the native int, short, short order that poll
        ''' reads.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)>
        Private Structure PollFd
            Public fd As Integer
            Public events As Short
            Public revents As Short
        End Structure
        <DllImport("libc")> Private Shared Function posix_openpt(flags As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function grantpt(fd As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function unlockpt(fd As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function ptsname(fd As Integer) As IntPtr
        End Function
        <DllImport("libc")> Private Shared Function open(path As String, flags As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function close(fd As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcgetattr(fd As Integer, tio As Byte()) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcsetattr(fd As Integer, act As Integer, tio As Byte()) As Integer
        End Function
        <DllImport("libc")> Private Shared Sub cfmakeraw(tio As Byte())
        End Sub
        <DllImport("libc")> Private Shared Function poll(ByRef p As PollFd, n As UInteger, ms As Integer) As Integer
        End Function
        ''' <summary>
        ''' Renamed entry points keep the libc names from clashing with this class's Read and Write;
        ''' IntPtr matches the native size types on 32- and 64-bit runs.
        ''' </summary>
        <DllImport("libc", EntryPoint:="read")> Private Shared Function c_read(fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
        End Function
        <DllImport("libc", EntryPoint:="write")> Private Shared Function c_write(fd As Integer, buf As Byte(), n As IntPtr) As IntPtr
        End Function
    End Class

    ' The fake instrument: answers a bare CR with '?' (if AnswerReady), a CR-ended command with
    ' Replies(command) if there is one, and records every chunk it reads with its arrival time.
    Friend Class FakeEdm
        Implements IDisposable
        ''' <summary>
        ''' Created while the fields initialise, so the pty exists before the constructor starts the
        ''' worker that reads it.
        ''' </summary>
        Public ReadOnly Term As New Pty
        Public AnswerReady As Boolean = True
        ''' <summary>
        ''' Keys are command texts without the CR; values are written back whole, with whatever
        ''' framing the test builds in.
        ''' </summary>
        Public ReadOnly Replies As New Dictionary(Of String, Byte())
        ' A reply that takes the place of Replies(command) once that has been sent.
        Public ReadOnly Later As New Dictionary(Of String, Byte())
        ''' <summary>
        ''' Commands and Chunks are filled on the worker thread, so the test thread reads both only
        ''' under a SyncLock on the same list.
        ''' </summary>
        Public ReadOnly Commands As New List(Of String)
        Public ReadOnly Chunks As New List(Of KeyValuePair(Of DateTime, Byte()))
        Private stopping As Boolean
        Private ReadOnly worker As Thread

        Public Sub New()
            worker = New Thread(AddressOf Run) With {.IsBackground = True}
            worker.Start()
        End Sub

        Private Sub Run()
            ' The line carries over between reads, so a command split across two chunks is still
            ' put together before its CR.
            Dim line As String = ""
            While Not stopping
                ' The 20 ms wait bounds how long the loop takes to notice stopping.
                Dim data As Byte() = Term.Read(20)
                If data.Length = 0 Then Continue While
                SyncLock Chunks
                    ' Whole chunks are logged with their time before any parsing, so timing tests
                    ' see the bytes exactly as they were read.
                    Chunks.Add(New KeyValuePair(Of DateTime, Byte())(Now, data))
                End SyncLock
                For Each b As Byte In data
                    If b = 13 Then
                        If line = "" Then
                            ' A CR with no text before it is the ready probe; 63 is the question
                            ' mark the port waits for.
                            If AnswerReady Then Term.Write(New Byte() {63})
                        Else
                            SyncLock Commands
                                Commands.Add(line)
                            End SyncLock
                            If Replies.ContainsKey(line) Then Term.Write(Replies(line))
                            ' The swap comes after the reply, so the first send of a command gets
                            ' Replies and each later send gets Later.
                            If Later.ContainsKey(line) Then Replies(line) = Later(line)
                            line = ""
                        End If
                    ElseIf b <> 10 Then
                        line &= ChrW(b)
                    End If
                Next
            End While
        End Sub

        Public Function Saw(cmd As String) As Boolean
            SyncLock Commands
                Return Commands.Contains(cmd)
            End SyncLock
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The worker is stopped before the descriptors close, so it is not left polling a
            ' closed master.
            stopping = True
            worker.Join(1000)
            Term.Dispose()
        End Sub
    End Class

    ' Runs body with a ComPort opened as COM9 on the fake instrument's pty, collecting packets.
    Private Sub WithPort(body As Action(Of FakeEdm, EDMComm.ComPort, List(Of Byte())))
        Using edm As New FakeEdm
            ' Points COM9, the name the port is given below, at this pty's slave path before the
            ' port opens.
            Environment.SetEnvironmentVariable("EZCFG_COM9", edm.Term.SlavePath)
            Dim port As New EDMComm.ComPort With {.Name = "COM9"}
            Dim packets As New List(Of Byte())
            ' The handler may run off the test thread, so packets is locked here and in
            ' WaitPacket.
            AddHandler port.NewPacket, Sub(p)
                                           SyncLock packets
                                               packets.Add(p)
                                           End SyncLock
                                       End Sub
            Try
                Assert.True(port.Open())
                body(edm, port, packets)
            Finally
                ' Runs even when an assertion in body fails, and before the Using block disposes
                ' the fake instrument.
                port.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Checks every 10 ms for up to 3 seconds and returns the first packet without removing it;
    ''' Nothing on a timeout makes the caller's assertion fail.
    ''' </summary>
    Private Shared Function WaitPacket(packets As List(Of Byte())) As Byte()
        Dim t As DateTime = Now
        While Now.Subtract(t).TotalSeconds < 3
            SyncLock packets
                If packets.Count > 0 Then Return packets(0)
            End SyncLock
            Thread.Sleep(10)
        End While
        Return Nothing
    End Function

    Friend Shared Function Ascii(s As String) As Byte()
        Return System.Text.Encoding.ASCII.GetBytes(s)
    End Function

    <Fact>
    Public Sub ReadyAnswered_SendCommandProceeds()
        WithPort(Sub(edm, port, packets)
                     ' A count of 0 expects no reply; LineReply passes -1 for a CR LF-ended line
                     ' and CountedReply passes a byte count.
                     Assert.True(port.SendCommand("$NR", 0))
                     ' The worker logs commands asynchronously, so the test waits before checking.
                     Thread.Sleep(200)
                     Assert.True(edm.Saw("$NR"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ReadyUnanswered_SendCommandReturnsFalse()
        WithPort(Sub(edm, port, packets)
                     ' With no question mark the handshake fails, so neither the command nor a
                     ' data block may be written.
                     edm.AnswerReady = False
                     Assert.False(port.SendCommand("$NR", 0))
                     Thread.Sleep(200)
                     Assert.False(edm.Saw("$NR"))
                     ' Nor does a block go out to it.
                     Assert.False(port.Write_NVDATA(Ascii("ABC")))
                     SyncLock edm.Chunks
                         ' 65 is the A that starts the block; no chunk may hold it.
                         Assert.DoesNotContain(edm.Chunks, Function(c) c.Value.Contains(CByte(65)))
                     End SyncLock
                 End Sub)
    End Sub

    <Fact>
    Public Sub LineReply()
        WithPort(Sub(edm, port, packets)
                     edm.Replies("$V") = Ascii("VER 107 BLD 860" & vbCrLf)
                     Assert.True(port.SendCommand("$V", -1))
                     Assert.Equal("VER 107 BLD 860", System.Text.Encoding.ASCII.GetString(WaitPacket(packets)))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CountedReply_KeepsAllByteValues()
        ' Includes line feed, carriage return, dollar, question mark, 127 and high-bit bytes,
        ' which a counted reply must pass through unchanged.
        Dim reply As Byte() = {0, 1, 2, 3, 10, 13, 16, 36, 63, 127, 128, 200, 255}
        WithPort(Sub(edm, port, packets)
                     edm.Replies("$GR1A") = reply
                     Assert.True(port.SendCommand("$GR1A", 13))
                     Assert.Equal(reply, WaitPacket(packets))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ReadNvdata_StxEtxBlock()
        Dim block(267) As Byte
        For i As Integer = 0 To block.Length - 1
            ' Seven is odd, so the first 256 entries hold every byte value once; entry 0 is 3, the
            ' end marker's value, so the reader must count to the length instead of stopping at
            ' the first 3.
            block(i) = CByte((i * 7 + 3) Mod 256)
        Next
        ' The two bytes of noise before the start marker (2) must be skipped.
        Dim framed As New List(Of Byte)(Ascii("xy"))
        framed.Add(2)
        framed.AddRange(block)
        framed.Add(3)
        WithPort(Sub(edm, port, packets)
                     edm.Replies("$BR") = framed.ToArray()
                     Assert.True(port.Read_NVDATA(block.Length))
                     Assert.Equal(block, WaitPacket(packets))
                     ' Read_NVDATA is expected to send $NR as well as the $BR that gets the block.
                     Assert.True(edm.Saw("$NR"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub SendData_In16ByteBlocks()
        Dim data(39) As Byte
        For i As Integer = 0 To data.Length - 1
            data(i) = CByte(i + 100)
        Next
        WithPort(Sub(edm, port, packets)
                     ' 40 bytes are expected to go out as blocks of 16, 16 and 8, with the 150
                     ' passed in setting the pause between them.
                     port.SendData(data, 150)
                     Thread.Sleep(200)
                     ' Group the chunks the instrument read by arrival time: a gap of 75 ms or
                     ' more starts a new block.
                     Dim sizes As New List(Of Integer)
                     Dim all As New List(Of Byte)
                     Dim last As DateTime = DateTime.MinValue
                     SyncLock edm.Chunks
                         For Each c In edm.Chunks
                             ' The first chunk always opens a group because last starts at
                             ' MinValue; 75 ms is half the 150 given to SendData, so chunks read
                             ' within one block stay together.
                             If c.Key.Subtract(last).TotalMilliseconds >= 75 Then sizes.Add(0)
                             sizes(sizes.Count - 1) += c.Value.Length
                             all.AddRange(c.Value)
                             last = c.Key
                         Next
                     End SyncLock
                     Assert.Equal(New Integer() {16, 16, 8}, sizes.ToArray())
                     ' All the bytes, in order, must arrive even though the grouping splits them.
                     Assert.Equal(data, all.ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub CloseThenOpenAtOnce_Works()
        WithPort(Sub(edm, port, packets)
                     edm.Replies("$V") = Ascii("VER 106" & vbCrLf)
                     ' The port is reopened with no pause, on the same pty, and a line reply must
                     ' still come through.
                     port.Close()
                     Assert.True(port.Open())
                     Assert.True(port.SendCommand("$V", -1))
                     Assert.Equal("VER 106", System.Text.Encoding.ASCII.GetString(WaitPacket(packets)))
                 End Sub)
    End Sub
End Class
