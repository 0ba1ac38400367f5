#Region " FindProcess module"
Friend Module FindProcess

    ' ----------------------------------------------------------------------------
    '   Name: FindProcess.ByName
    ' Inputs: String - name of program to find
    ' Effect: 
    ' Return: Array of running processes with the same name
    ' Locals: [None]
    ' Notes:  
    '
    '  Example: Process() = FindProcess.ByName("frmCalc") 
    '
    ' ----------------------------------------------------------------------------
    Public Function ByName(ByVal ProgramName As String) As Process()
        Try
            ' The name is matched without the .exe extension. An empty array comes back when
            ' nothing matches.
            Return Process.GetProcessesByName(ProgramName)
        Catch
        End Try
        ' Nothing, not an empty array, means the lookup itself failed, so callers must check for
        ' both.
        Return Nothing
    End Function
    ' ----------------------------------------------------------------------------
    '   Name: FindProcess.MyName
    ' Inputs: 
    ' Effect: 
    ' Return: Array of Processes - running processes with same name as current
    ' Locals: 
    ' Notes:  Example (retrieves array of running EzCfg processes):
    '
    '               Dim Prc() As Process = FindProcess.MyName() 
    '
    ' ----------------------------------------------------------------------------
    Public Function MyName() As System.Diagnostics.Process()
        Try
            Dim CurrentName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName
            ' The result includes this process too, so a length above 1 means another copy is
            ' running.
            Return ByName(CurrentName)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

End Module
#End Region
