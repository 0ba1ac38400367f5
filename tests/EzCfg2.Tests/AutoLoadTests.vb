Imports EzCfg2

' The command line: each switch sets the global of its name.
Public Class AutoLoadTests

    <Fact>
    Public Sub SwitchesSetTheirGlobals()
        Try
            Program.ReadSwitches(New String() {"-AutoLoad", "/clAutoSN=4321", "-clDoReset=False", "-clFuelPressureSensor=0", "-KeyMaker", "-unknown=1", "-clAutoSN=abc"})
            Assert.True(AutoLoad)
            ' A value that doesn't fit its global is skipped.
            Assert.Equal(4321, clAutoSN)
            Assert.False(clDoReset)
            Assert.Equal(0, clFuelPressureSensor)
            ' A maker's mode has no switch.
            Assert.False(KeyMaker)
        Finally
            Program.ReadSwitches(New String() {"-AutoLoad=False", "-clAutoSN=0", "-clDoReset=True", "-clFuelPressureSensor=-1"})
        End Try
    End Sub

    ' The README's run: connect, load, write, calibrate the OAT and close, with no clicks.
    <Fact>
    Public Sub AutoLoadRunsToItsEndAndCloses()
        Using inst As New Instrument()
            EzCfgPrefs.Prefs.ComPort = "COM1"
            Program.ReadSwitches(New String() {"-AutoLoad", "-clAutoSN=2222", "-clOAT=25"})
            Try
                Dim w As Wizard = Program.Start()
                w.Show()
                Dim t As DateTime = DateTime.Now.AddSeconds(120)
                Do Until w.IsDisposed Or DateTime.Now > t
                    Application.DoEvents()
                Loop
                Assert.True(w.IsDisposed)
            Finally
                Program.ReadSwitches(New String() {"-AutoLoad=False", "-clAutoSN=0", "-clOAT=0"})
            End Try
            Assert.True(inst.Received("$NW"))
            EDM.Close()
            Assert.True(inst.Connect())
            Assert.Equal(2222, CInt(EDM.SerialNumber))
            Assert.Equal(25, CInt(EDM.GetOAT()))
        End Using
    End Sub

End Class
