Imports EzCfg2

' EDM9xx over ComPort and CommBase: against the instrument stand-in, and against the small fake
' instrument of ComPortTests where the stand-in can't misbehave.
Public Class InstrumentTests

    <Fact>
    Public Sub OpenSaveAllAndOpenAgainReadsTheChange()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            Assert.False(EDM.Offline)
            Assert.Equal(1234, CInt(EDM.SerialNumber))
            EDM.TailNumber = "N4711"
            EDM.Cfg.hp_c = EDM.Cfg.hp_c + 7
            Dim hp As Integer = EDM.Cfg.hp_c
            ' Fuel pressure off: its alarms are stored as they are read with no transducer.
            EDM.Cfg.FuelP_Enable = False
            Dim fp As Integer = EDM.Cfg.fp_hi
            Assert.True(EDM.SaveAll())
            Assert.True(inst.Received("$NW"))
            EDM.Close()
            Assert.True(inst.Connect())
            Assert.Equal("N4711___", EDM.TailNumber)
            Assert.Equal(hp, CInt(EDM.Cfg.hp_c))
            Assert.Equal(fp, EDM.Cfg.fp_hi)
        End Using
    End Sub

    ' Runs Open on COM9 against the fake instrument, answering as a version 107.800 unit.
    Private Shared Function OpenFake(edm9 As ComPortTests.FakeEdm) As Boolean
        Environment.SetEnvironmentVariable("EZCFG_COM9", edm9.Term.SlavePath)
        edm9.Replies("$?") = ComPortTests.Ascii("?")
        edm9.Replies("$V") = ComPortTests.Ascii("VER 107 BLD 800 BETA 0 DSP 1 FFLW 1" & vbLf)
        edm9.Replies("$J") = ComPortTests.Ascii("$J0")
        Try
            Return EDM.Open("COM9", 9600, False)
        Finally
            EDM.Close()
        End Try
    End Function

    <Fact>
    Public Sub OpenRefusedWhenTheReadinessPollIsNotAnswered()
        Using fake As New ComPortTests.FakeEdm
            fake.AnswerReady = False
            Assert.False(OpenFake(fake))
            Assert.True(EDM.Offline)
            Assert.False(fake.Saw("$V"))
        End Using
    End Sub

    <Fact>
    Public Sub OpenRefusedWhenTheBlockReadsDifferentTheSecondTime()
        Dim block(269) As Byte
        block(0) = 2 : block(269) = 3
        Dim other As Byte() = CType(block.Clone(), Byte())
        other(100) = 1
        Using fake As New ComPortTests.FakeEdm
            fake.Replies("$BR") = block
            fake.Later("$BR") = other
            Assert.False(OpenFake(fake))
            Assert.Equal(2, fake.Commands.FindAll(Function(c) c = "$BR").Count)
        End Using
    End Sub

End Class
