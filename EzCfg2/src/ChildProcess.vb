''' <summary>
''' Launches external programs and reads or changes process priority classes. Both Start overloads
''' set a file name and an argument string on a new Process, start it, and pump the UI message loop
''' until the child reports that it responds. The first overload can attach an exit handler and
''' leaves the Process undisposed, while the second can block until the child exits and then
''' disposes it. The priority helpers find processes through FindProcess, either by a given name or
''' by this program's own name, and read or set the class on what is found.
''' </summary>
Module ChildProcess
    Public Function Start(ByVal ProcName As String, ByVal args As String, Optional ByVal ExitHandler As EventHandler = Nothing) As Boolean
        Dim p As New Process
        ' The handler is attached only when one is passed in, and Exited fires only with
        ' EnableRaisingEvents set; a failure here is swallowed, so the launch still goes ahead
        ' without exit notification.
        If (ExitHandler IsNot Nothing) Then
            Try
                AddHandler p.Exited, ExitHandler
                p.EnableRaisingEvents() = True
            Catch ex As Exception
                ' couldn't set exit handler - events wont be handled for this process
            End Try
        End If
        p.StartInfo.FileName() = ProcName
        p.StartInfo.Arguments() = args
        Try
            p.Start()
            ' Application.DoEvents keeps this program's window repainting while it waits for the
            ' new process to respond; if starting throws, the method returns False.
            Do Until p.Responding
                Application.DoEvents()
            Loop
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Function Start(ByVal ProcName As String, ByVal args As String, ByVal WaitForExit As Boolean) As Boolean
        Dim p As New Process
        p.StartInfo.FileName() = ProcName
        p.StartInfo.Arguments() = args
        Try
            p.Start()
            Do Until p.Responding
                Application.DoEvents()
            Loop
            ' WaitForExit blocks the calling thread until the child ends; Finally disposes the
            ' Process whether or not the start succeeded.
            If (WaitForExit) Then p.WaitForExit()
        Catch ex As Exception
            Return False
        Finally
            p.Dispose()
        End Try
        Return True
    End Function

    Public Sub SetPriority(ByVal ProgName As String, ByVal priority As ProcessPriorityClass)
        Dim cp As Process
        Dim aProcList() As Process
        Try
            aProcList = FindProcess.ByName(ProgName)
            For Each cp In aProcList
                cp.PriorityClass() = priority
            Next
        Catch ex As Exception
            MessageBox.Show("Unable to set process priority")
        End Try
    End Sub

    Public Sub SetMyPriority(ByVal priority As ProcessPriorityClass)
        Dim cp As Process
        Dim pt As ProcessThread
        Dim aProcList() As Process
        Dim tp As ThreadPriorityLevel
        Try
            aProcList = FindProcess.MyName()
            For Each cp In aProcList
                cp.PriorityClass() = priority
                Try
                    ' The thread level follows the class: AboveNormal and BelowNormal map to the
                    ' same names, High to TimeCritical, RealTime to Highest, and any other class
                    ' to Normal; thread failures are ignored for each process.
                    Select Case priority
                        Case Is = ProcessPriorityClass.AboveNormal
                            tp = ThreadPriorityLevel.AboveNormal
                        Case Is = ProcessPriorityClass.BelowNormal
                            tp = ThreadPriorityLevel.BelowNormal
                        Case ProcessPriorityClass.High
                            tp = ThreadPriorityLevel.TimeCritical
                        Case ProcessPriorityClass.RealTime
                            tp = ThreadPriorityLevel.Highest
                        Case Else
                            tp = ThreadPriorityLevel.Normal
                    End Select
                    For Each pt In cp.Threads
                        pt.PriorityLevel() = tp
                    Next
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Function GetPriority(ByVal ProgName As String) As ProcessPriorityClass
        Try
            Dim aProcList() As Process = FindProcess.ByName(ProgName)
            Return aProcList(0).PriorityClass()
        Catch ex As Exception
            MessageBox.Show("Unable to get process priority")
            ' Only the first match is read; when nothing is found or the read fails, -1 cast to
            ' the enum is returned to mark failure.
            Return CType(-1, ProcessPriorityClass)
        End Try
    End Function

    Public Function GetMyPriority() As ProcessPriorityClass
        Try
            Dim aProcList() As Process = FindProcess.MyName()
            Return aProcList(0).PriorityClass()
        Catch ex As Exception
            MessageBox.Show("Unable to get process priority")
        End Try
    End Function
End Module
