' Stand-in for the serial library that ComPort (EDMComm/src/ComPort.vb) inherits from.
' The original is not served by any registry. This file holds only the members ComPort calls:
' 8N1 serial I/O, no flow control, with its own receive thread.
' A pseudo-terminal goes through libc open/poll/read/write, because Mono's SerialPort cannot
' open one; any other device goes through System.IO.Ports.SerialPort.
' A port name COMn (any case, trailing ':' ignored) maps to the path in the environment
' variable EZCFG_COMn, else /dev/ttyS<n-1>; any other name is used as a path.

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

Public Enum Handshake
    none
End Enum

Public MustInherit Class CommBase

    Public Class CommBaseSettings
        Public rxQueue As Integer
        Friend Port As String
        Friend Baud As Integer
        Friend FlowControl As Handshake

        ' Standard means 8 data bits, no parity, 1 stop bit.
        Public Sub SetStandard(Port As String, Baud As Integer, Hs As Handshake)
            Me.Port = Port
            Me.Baud = Baud
            Me.FlowControl = Hs
        End Sub
    End Class

    ' One open port: a libc file descriptor (pty) or a SerialPort, and its receive thread.
    Private Class Session
        Public Fd As Integer = -1
        Public Sp As System.IO.Ports.SerialPort
        Public Rx As Thread
        Public Stopping As Boolean
    End Class

    Private cur As Session
    Private ReadOnly ioLock As New Object

    Protected Overridable Function CommSettings() As CommBaseSettings
        Return New CommBaseSettings
    End Function

    Public Function Open() As Boolean
        Close()
        Dim cs As CommBaseSettings = CommSettings()
        Dim dev As String = DevicePath(cs.Port)
        Dim s As New Session
        If IsPty(dev) Then
            s.Fd = Native.open(dev, O_RDWR Or O_NOCTTY Or O_NONBLOCK)
            If s.Fd < 0 Then
                Throw New IOException("Cannot open " & dev & " (errno " & Marshal.GetLastWin32Error() & ")")
            End If
        Else
            s.Sp = New System.IO.Ports.SerialPort(dev, cs.Baud, System.IO.Ports.Parity.None, 8, System.IO.Ports.StopBits.One)
            s.Sp.Handshake = System.IO.Ports.Handshake.None
            s.Sp.ReadTimeout = 50
            If cs.rxQueue > 0 Then s.Sp.ReadBufferSize = cs.rxQueue
            s.Sp.Open()
        End If
        s.Rx = New Thread(Sub() ReceiveLoop(s))
        s.Rx.IsBackground = True
        s.Rx.Name = "CommBase receive"
        cur = s
        s.Rx.Start()
        Return True
    End Function

    Public Sub Close()
        Dim s As Session = cur
        If s Is Nothing Then Return
        cur = Nothing
        s.Stopping = True
        Try
            ' The receive thread sees Stopping within one poll (50 ms). When Close is called from
            ' that thread (OnRxException), it ends its loop after returning.
            If s.Rx IsNot Nothing AndAlso s.Rx IsNot Thread.CurrentThread Then s.Rx.Join(2000)
            SyncLock ioLock
                If s.Fd >= 0 Then Native.close(s.Fd)
                s.Fd = -1
                If s.Sp IsNot Nothing Then s.Sp.Close()
            End SyncLock
        Catch
        End Try
    End Sub

    ' Writes every byte before returning; does nothing when the port is closed.
    Protected Sub Send(data As Byte())
        SyncLock ioLock
            Dim s As Session = cur
            If s Is Nothing OrElse data Is Nothing OrElse data.Length = 0 Then Return
            If s.Sp IsNot Nothing Then
                s.Sp.Write(data, 0, data.Length)
                Return
            End If
            Dim rest As Byte() = data
            Dim lastProgress As DateTime = Now
            While rest.Length > 0
                Dim n As Integer = Native.write(s.Fd, rest, New IntPtr(rest.Length)).ToInt32()
                If n > 0 Then
                    Dim left(rest.Length - n - 1) As Byte
                    Array.Copy(rest, n, left, 0, left.Length)
                    rest = left
                    lastProgress = Now
                Else
                    Dim err As Integer = Marshal.GetLastWin32Error()
                    If n < 0 AndAlso err <> EAGAIN AndAlso err <> EINTR Then
                        Throw New IOException("Write failed (errno " & err & ")")
                    End If
                    If Now.Subtract(lastProgress).TotalSeconds > 2 Then Throw New IOException("Write timed out")
                    Dim p As New PollFd With {.fd = s.Fd, .events = POLLOUT}
                    Native.poll(p, 1, 50)
                End If
            End While
        End SyncLock
    End Sub

    Protected Sub Sleep(milliseconds As Integer)
        Thread.Sleep(milliseconds)
    End Sub

    ' Called once per received byte, in order, on the receive thread.
    Protected Overridable Sub OnRxChar(ch As Byte)
    End Sub

    ' Called on the receive thread when a read fails (not on a timeout or a deliberate Close).
    Protected Overridable Sub OnRxException(e As Exception)
    End Sub

    Private Sub ReceiveLoop(s As Session)
        Dim buf(511) As Byte
        Try
            While Not s.Stopping
                Dim n As Integer = 0
                If s.Sp IsNot Nothing Then
                    Try
                        n = s.Sp.Read(buf, 0, buf.Length)
                    Catch ex As TimeoutException
                        n = 0
                    End Try
                Else
                    Dim p As New PollFd With {.fd = s.Fd, .events = POLLIN}
                    If Native.poll(p, 1, 50) > 0 AndAlso Not s.Stopping Then
                        n = Native.read(s.Fd, buf, New IntPtr(buf.Length)).ToInt32()
                        If n < 0 Then
                            Dim err As Integer = Marshal.GetLastWin32Error()
                            If err <> EAGAIN AndAlso err <> EINTR Then Throw New IOException("Read failed (errno " & err & ")")
                            n = 0
                        ElseIf n = 0 Then
                            Throw New IOException("Device closed")
                        End If
                    End If
                End If
                For i As Integer = 0 To n - 1
                    If s.Stopping Then Exit For
                    OnRxChar(buf(i))
                Next
            End While
        Catch ex As ThreadAbortException
            ' Mono aborts the thread when the program ends with the port open: no read failure.
        Catch ex As Exception
            If Not s.Stopping Then OnRxException(ex)
        End Try
    End Sub

    ' COMn -> $EZCFG_COMn, else /dev/ttyS<n-1> (COMn itself on Windows); other names are paths.
    Private Shared Function DevicePath(name As String) As String
        Dim p As String = If(name, "").Trim().TrimEnd(":"c)
        Dim n As Integer
        If p.StartsWith("COM", StringComparison.OrdinalIgnoreCase) AndAlso Integer.TryParse(p.Substring(3), n) AndAlso n > 0 Then
            Dim env As String = Environment.GetEnvironmentVariable("EZCFG_COM" & n)
            If Not String.IsNullOrEmpty(env) Then Return env
            If Path.DirectorySeparatorChar = "\"c Then Return "COM" & n
            Return "/dev/ttyS" & (n - 1)
        End If
        Return p
    End Function

    Private Shared Function IsPty(dev As String) As Boolean
        If Path.DirectorySeparatorChar = "\"c Then Return False
        Try
            Dim r As IntPtr = Native.realpath(dev, IntPtr.Zero)
            If r = IntPtr.Zero Then Return False
            Dim real As String = Marshal.PtrToStringAnsi(r)
            Native.free(r)
            Return real.StartsWith("/dev/pts/") OrElse real = "/dev/ptmx"
        Catch
            Return False
        End Try
    End Function

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const O_NONBLOCK As Integer = &H800
    Private Const POLLIN As Short = 1
    Private Const POLLOUT As Short = 4
    Private Const EINTR As Integer = 4
    Private Const EAGAIN As Integer = 11

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    Private Class Native
        <DllImport("libc", SetLastError:=True)>
        Public Shared Function open(path As String, flags As Integer) As Integer
        End Function
        <DllImport("libc", SetLastError:=True)>
        Public Shared Function close(fd As Integer) As Integer
        End Function
        <DllImport("libc", SetLastError:=True)>
        Public Shared Function read(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
        End Function
        <DllImport("libc", SetLastError:=True)>
        Public Shared Function write(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
        End Function
        <DllImport("libc", SetLastError:=True)>
        Public Shared Function poll(ByRef fds As PollFd, nfds As UInteger, timeout As Integer) As Integer
        End Function
        <DllImport("libc")>
        Public Shared Function realpath(path As String, resolved As IntPtr) As IntPtr
        End Function
        <DllImport("libc")>
        Public Shared Sub free(p As IntPtr)
        End Sub
    End Class
End Class

Public MustInherit Class CommLine
    Inherits CommBase

    Public Class CommLineSettings
        Inherits CommBase.CommBaseSettings
    End Class

    ' Open takes the settings from CommSettings(); nothing else to do here.
    Protected Sub Setup(s As CommLineSettings)
    End Sub

    Protected Overloads Sub Send(s As String)
        Send(System.Text.Encoding.ASCII.GetBytes(s))
    End Sub
End Class
