' Talks to a serial device by sending text commands and assembling the reply bytes into packets.
' Each command first runs Ready, which sends carriage returns until the device answers with a
' question mark. SendCommand then sets RxState, and OnRxChar reads it on every received byte to
' choose the stop rule: a byte count, a line ending or a frame between STX and ETX. Complete
' packets are raised through NewPacket and status text through StatusOut. Option Compare Text
' makes the InStr search for vbCr in SendCommand case-insensitive.
Option Compare Text

Imports CommBase

Public Class ComPort
    Inherits CommLine

    ''' <summary>
    ''' RxState takes these values; SendCommand and Ready set them and OnRxChar moves between them
    ''' as bytes arrive.
    ''' </summary>
    Public Enum COM_STATE As Integer
        RxUnknown = 0
        RxIdle
        RxWaitString
        RxWaitBytes
        RxWaitSTX
        RxWaitETX
        CheckReady
        IsReady
    End Enum

    Public Event NewPacket(ByVal Pkt As Byte())

    Public Event StatusOut(ByVal msg As String)

    ''' <summary>
    ''' Declared with upper bound 512, so it holds 513 bytes; StoreByte wraps back to index 0 after
    ''' writing the last one.
    ''' </summary>
    Private Packet(512) As Byte
    Private PacketIndex As Integer
    Private RxState As COM_STATE

    Public Name As String = "Com1:"
    Public BaudRate As Integer = 19200

    Private Const BLKSIZ As Integer = 16

    Private Opened As Boolean = False

    ''' <summary>
    ''' The sign chooses the stop rule in SendCommand: positive waits for that many bytes, negative
    ''' waits for a line feed, zero expects no reply.
    ''' </summary>
    Dim ExpectedChrs As Integer

    ' When receiving data, there are 3 possibilities as to when to stop receiving
    '   1) a particular number of bytes
    '   2) a particular string pattern (such as vbcrlf)
    '   3) receive data until one or more timeouts.  (Waiting for terminator)

    Public Function Open() As Boolean
        ' Any exception from the base Open becomes a StatusOut message and a False result.
        Try
            If MyBase.Open Then
                Opened = True
                RaiseEvent StatusOut(Name + " opened")
            End If
            Return Opened
        Catch ex As Exception
            RaiseEvent StatusOut(Name + " open failed: " & ex.Message)
            Return False
        End Try
    End Function
    ' Close the port. Note, you don't have to call this before calling Open
    Public Overloads Sub Close()
        MyBase.Close()
        Opened = False
        RaiseEvent StatusOut(Name + " closed")
    End Sub

    ''' <summary>
    ''' Overrides the base settings hook: the port Name and BaudRate, no handshaking and a 4096 byte
    ''' receive queue.
    ''' </summary>
    Protected Overrides Function CommSettings() As CommBase.CommBase.CommBaseSettings
        Dim T As New CommBase.CommLine.CommLineSettings
        T.SetStandard(Name, BaudRate, Handshake.none)
        T.rxQueue = 4096
        Setup(T)
        Return T

    End Function

    Private Sub ClearPacket()
        PacketIndex = 0
        While (PacketIndex < Packet.Length)
            Packet(PacketIndex) = 0
            PacketIndex += 1
        End While
        PacketIndex = 0
    End Sub

    Public Function SendCommand(ByVal S As String, ByVal ExpectedResponseCnt As Integer, Optional ByVal NVDATA As Boolean = False) As Boolean
        ' Ready clears Packet and leaves RxState at IsReady, so the receive state has to be set
        ' after it returns.
        If (Opened) AndAlso (Ready(1)) Then
            ExpectedChrs = ExpectedResponseCnt
            ClearPacket()
            If ExpectedChrs > 0 Then
                RxState = COM_STATE.RxWaitBytes
            ElseIf ExpectedChrs < 0 Then
                RxState = COM_STATE.RxWaitString
            ElseIf ExpectedChrs = 0 Then
                RxState = COM_STATE.RxIdle
            End If
            ' NVDATA overrides the count-based state, but ExpectedChrs keeps the count that
            ' RxWaitETX stops on.
            If NVDATA Then
                RxState = COM_STATE.RxWaitSTX
            End If
            ' A carriage return is added only when the command has none.
            If InStr(S, vbCr) > 0 Then
                Send(S)
            Else
                Send(S & vbCr)
            End If
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Sends a carriage return every 60 ms until OnRxChar sees a question mark. TimeSpan.Seconds is
    ''' only the seconds component of the elapsed time: with wait_seconds = 1, it gives up once 2
    ''' whole seconds have passed. Exceptions are swallowed, and the result is then True.
    ''' </summary>
    Public Function Ready(ByVal wait_seconds As Integer) As Boolean
        Dim ttime As DateTime = Now()
        Try
            ClearPacket()
            RxState = COM_STATE.CheckReady
            While RxState = COM_STATE.CheckReady
                Send(vbCr)
                Sleep(60)
                Dim ts As TimeSpan = Now.Subtract(ttime)
                If ts.Seconds > wait_seconds Then
                    Return False
                End If
            End While
            ' Lets any further answer bytes arrive, then discards them so they do not lead the
            ' next reply.
            Sleep(40)
            While PacketIndex > 0
                ClearPacket()
            End While
        Catch ex As Exception
        End Try
        Return True
    End Function

    Public Overloads Sub SendData(ByRef data As Byte())
        MyBase.Send(data)
    End Sub

    Private Sub DumpData(ByRef data As Byte())
        Dim S As String = "Data Dump:" & vbCr
        For j As Integer = 0 To data.Length - 1
            S += data(j).ToString("X2") + ", "
        Next
        S += vbCr
        RaiseEvent StatusOut(S)
    End Sub

    ''' <summary>
    ''' Sends full 16-byte blocks, then any remainder, pausing wait_time ms before each. Example: 40
    ''' bytes gives 40 \ 16 = 2 blocks of 16, then one final block of 8.
    ''' </summary>
    Public Overloads Sub SendData(ByRef data As Byte(), ByVal wait_time As Integer)
        Dim NumBatches As Integer
        Dim NumBytes As Integer
        Dim I As Integer
        Dim TempData() As Byte

        NumBatches = data.Length \ BLKSIZ
        NumBytes = data.Length
        For I = 0 To NumBatches - 1
            ReDim TempData(BLKSIZ - 1)
            Array.Copy(data, I * BLKSIZ, TempData, 0, BLKSIZ)
            Sleep(wait_time)
            SendData(TempData)
            NumBytes -= BLKSIZ
        Next
        If NumBytes > 0 Then
            ReDim TempData(NumBytes - 1)
            Array.Copy(data, NumBatches * BLKSIZ, TempData, 0, NumBytes)
            Sleep(wait_time)
            MyBase.Send(TempData)
        End If
    End Sub

    ''' <summary>
    ''' True only means both commands were sent; the data itself arrives later through NewPacket.
    ''' </summary>
    Public Function Read_NVDATA(ByVal len As Integer) As Boolean
        Try
            If Not SendCommand("$NR", 0) Then Return False
            Sleep(100)
            Return SendCommand("$BR", len, True)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the data in slow 16-byte blocks, then requests a read-back of data.Length bytes. That
    ''' read-back's send result is not checked.
    ''' </summary>
    Public Function Write_NVDATA(ByRef data As Byte()) As Boolean
        Try
            Sleep(500)
            If Not SendCommand("$BW", 0) Then Return False
            SendData(data, 200)
            Sleep(1000)
            SendCommand("$BR", data.Length, True)
            Return True
        Catch ex As Exception
            RaiseEvent StatusOut("Write_NVDATA: " & ex.ToString)
            Return False
        End Try
    End Function

    Private Sub NotifyCallerOfResponse()
        ' With PacketIndex at 0, Pkt has upper bound -1 and is raised as an empty array.
        Dim Pkt(PacketIndex - 1) As Byte
        Array.Copy(Packet, 0, Pkt, 0, PacketIndex)
        RaiseEvent NewPacket(Pkt)
        RxState = COM_STATE.RxIdle
    End Sub

    Private Sub StoreByte(ByVal ch As Byte)
        Packet(PacketIndex) = ch
        PacketIndex += 1
        ' The index wraps to 0 after reaching 513.
        If PacketIndex > Packet.Length - 1 Then PacketIndex = 0
    End Sub

    Protected Overrides Sub OnRxChar(ByVal ch As Byte)
        ' There are 3 possible modes in which you want to
        ' stop receiving.
        '   1) a particular number of bytes
        '   2) a particular string pattern (such as vbcrlf)
        '   3) receive until timeout
        Try
            Select Case RxState
                ' Byte 63 ('?') is the device's ready answer, seen by the loop in Ready.
                Case COM_STATE.CheckReady, COM_STATE.IsReady
                    If ch = 63 Then
                        RxState = COM_STATE.IsReady
                    End If

                Case COM_STATE.RxWaitString
                    ' Bytes of 16 or less, including CR and LF, are dropped. Example: "OK" CR LF
                    ' stores 2 bytes, and the LF raises them as a packet.
                    If ch > 16 Then
                        StoreByte(ch)
                    End If
                    If (PacketIndex > 0) And (ch = 10) Then
                        NotifyCallerOfResponse()
                    End If

                Case COM_STATE.RxWaitBytes
                    StoreByte(ch)
                    ' Raises the packet on the byte that makes PacketIndex equal ExpectedChrs.
                    ' Example: an expected count of 4 raises it on the fourth byte.
                    If ExpectedChrs > PacketIndex Then Exit Sub
                    NotifyCallerOfResponse()

                Case COM_STATE.RxWaitETX
                    ' Takes exactly ExpectedChrs payload bytes, then the frame must close with ETX
                    ' (3). Any other byte is reported but not stored.
                    If PacketIndex < ExpectedChrs Then
                        StoreByte(ch)
                    ElseIf ch = 3 Then
                        NotifyCallerOfResponse()
                        RxState = COM_STATE.RxIdle
                    Else
                        RaiseEvent StatusOut("Bad NVDATA read. Expected ETX, but got " & ch.ToString("X"))
                    End If

                Case COM_STATE.RxWaitSTX
                    ' Bytes before STX (2) are ignored; STX restarts the packet.
                    If ch = 2 Then
                        PacketIndex = 0
                        RxState = COM_STATE.RxWaitETX
                    End If

                Case Else
                    ' CR and LF are ignored while no reply is expected.
                    If (ch <> 13) And (ch <> 10) Then
                        RaiseEvent StatusOut("Unexpected data from EDM: " & ch.ToString("X"))
                    End If
            End Select
        Catch ex As Exception
            RaiseEvent StatusOut("OnRxChar: " & ex.ToString)
        End Try


    End Sub

    Protected Overrides Sub OnRxException(ByVal e As System.Exception)
        ' Shows the error, then closes and reopens the port so later commands can still run.
        MsgBox(e.ToString, MsgBoxStyle.Critical, "Communications error")
        Close()
        Opened = False
        Open()
    End Sub


End Class
