Imports System.IO
Imports System.Threading
Imports EzCfg2

''' <summary>
''' Starts the instrument stand-in (EDMSim) on a pseudo-terminal, points COM1 at it and opens
''' Globals.EDM on it, as the Connect page does. Commands holds what the stand-in received.
''' </summary>
Public Class Instrument
    Implements IDisposable

    Private ReadOnly sim As Process
    Private ReadOnly log As New List(Of String)
    Public ReadOnly Link As String = Path.Combine(Path.GetTempPath(), "ezcfg-edm-" & Guid.NewGuid().ToString("N"))

    Public Sub New(Optional ByVal turbine As Boolean = False)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EDMSim.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & Link & IIf(turbine, " -turbine", ""))
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        sim = Process.Start(psi)
        AddHandler sim.OutputDataReceived, Sub(s, e)
                                               If e.Data IsNot Nothing Then SyncLock log : log.Add(e.Data) : End SyncLock
                                           End Sub
        sim.BeginOutputReadLine()
        Dim t As DateTime = DateTime.Now.AddSeconds(20)
        Do Until File.Exists(Link) AndAlso LogCount() > 0
            If DateTime.Now > t Then Throw New TimeoutException("EDMSim did not start")
            Thread.Sleep(50)
        Loop
        Environment.SetEnvironmentVariable("EZCFG_COM1", Link)
    End Sub

    Private Function LogCount() As Integer
        SyncLock log
            Return log.Count
        End SyncLock
    End Function

    ''' <summary>
    ''' The commands the stand-in received, as it logs them ("$A", "$BW +268 bytes", ...).
    ''' </summary>
    Public Function Commands() As List(Of String)
        SyncLock log
            Return log.Where(Function(l) l.StartsWith("CMD ")).Select(Function(l) l.Substring(4)).ToList()
        End SyncLock
    End Function

    ''' <summary>
    ''' Waits up to 3 s for the stand-in to log cmd: its log lags the program's sending a little.
    ''' </summary>
    Public Function Received(ByVal cmd As String) As Boolean
        Dim t As DateTime = DateTime.Now.AddSeconds(3)
        Do Until Commands().Contains(cmd)
            If DateTime.Now > t Then Return False
            Thread.Sleep(50)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Opens Globals.EDM on COM1 without a reset, reading the whole instrument.
    ''' </summary>
    Public Function Connect() As Boolean
        Return EDM.Open("COM1", 9600, False)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            EDM.Close()
        Catch
        End Try
        EDM.Offline = True
        If Not sim.HasExited Then sim.Kill()
        sim.WaitForExit(5000)
        File.Delete(Link)
    End Sub

End Class
