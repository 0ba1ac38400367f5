Imports EzCfg2

' The command line: each switch sets the global of its name.
Public Class AutoLoadTests

    <Fact>
    Public Sub SwitchesSetTheirGlobals()
        Try
            Program.ReadSwitches(New String() {"-AutoLoad", "/clAutoSN=4321", "-clDoReset=False", "-clFuelPressureSensor=0", "-KeyMaker", "-unknown=1"})
            Assert.True(AutoLoad)
            Assert.Equal(4321, clAutoSN)
            Assert.False(clDoReset)
            Assert.Equal(0, clFuelPressureSensor)
            ' A maker's mode has no switch.
            Assert.False(KeyMaker)
        Finally
            Program.ReadSwitches(New String() {"-AutoLoad=False", "-clAutoSN=0", "-clDoReset=True", "-clFuelPressureSensor=-1"})
        End Try
    End Sub

    <Fact>
    Public Sub ConnectWithTheSerialNumberSwitchSetsTheInstrumentsSerialNumber()
        Using inst As New Instrument()
            Program.ReadSwitches(New String() {"-clAutoSN=777"})
            Try
                Assert.True(inst.Connect())
            Finally
                Program.ReadSwitches(New String() {"-clAutoSN=0"})
            End Try
            Assert.True(inst.Received("$S00777"))
            EDM.Close()
            Assert.True(inst.Connect())
            Assert.Equal(777, CInt(EDM.SerialNumber))
        End Using
    End Sub

End Class
