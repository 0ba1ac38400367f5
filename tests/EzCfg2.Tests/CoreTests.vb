Imports System.Reflection
Imports EzCfg2

' The core the program starts with: default gauges, limits and CfgData's probe bits.
Public Class CoreTests

    <Fact>
    Public Sub PistonDefaultsAndHighLimitsOnAConnectedInstrument()
        Using inst As New Instrument()
            Assert.True(inst.Connect(), "connect")
            Assert.True(EDM.LoadDefaults(), "defaults")
            Assert.Equal("RPM", EDM.Gauges(MFD_MAP_IDX.RPM_MAP_IDX).Label)
            Dim rpm As LimitData = EDM.Limits(MFD_MAP_IDX.RPM_MAP_IDX)
            Assert.Equal(Dflt.Piston.Limits(MFD_MAP_IDX.RPM_MAP_IDX).ToString, rpm.ToString)
            ' The gauge is a copy: editing it leaves the default gauge as it is.
            EDM.Gauges(MFD_MAP_IDX.RPM_MAP_IDX).DispCfg.colors(0) = CByte(TELVERIA_BLUE)
            Assert.NotEqual(CByte(TELVERIA_BLUE), Dflt(MFD_MAP_IDX.RPM_MAP_IDX).DispCfg.colors(0))
            ' The value goes to the alarm point and on into Cfg; a value above the top raises it.
            Assert.True(EDM.SetHighLimit(MFD_MAP_IDX.RPM_MAP_IDX, 2600))
            Assert.Equal(2600, CInt(rpm(rpm.RangeCnt - 2)))
            Assert.Equal(2600, EDM.Cfg.rpm_lim)
            Assert.True(EDM.SetHighLimit(MFD_MAP_IDX.RPM_MAP_IDX, 2800))
            Assert.Equal(2800, CInt(rpm(rpm.RangeCnt - 1)))
            Assert.True(EDM.DisplayChanged)
        End Using
    End Sub

    <Fact>
    Public Sub TurbineDefaultsLoadOnATurbineInstrument()
        Using inst As New Instrument(turbine:=True)
            Assert.True(inst.Connect())
            Assert.True(EDM.Cfg.Turbine_EDM)
            Assert.True(EDM.LoadDefaults())
            For i As Integer = 0 To 27
                Assert.Equal(i, CInt(EDM.Gauges(i).DispCfg.limit_idx))
                Assert.Equal(i, CInt(EDM.Gauges(i).DispCfg.data_idx))
            Next
            Assert.Equal(ITT_LABEL, EDM.Gauges(TURB_DATA.ITT_IDX).Label)
            Assert.Equal(Dflt.Turbine.Limits(TURB_DATA.TORQUE_IDX).ToString, EDM.Limits(TURB_DATA.TORQUE_IDX).ToString)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertGaugeUnitsScalesOnlyFuelGauges()
        EDM.LoadDfltDisplay()
        Dim convert As MethodInfo = GetType(EDM9xx).GetMethod("ConvertGaugeUnits", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Fuel flow and RPM (torque on a turbine) in the mode the last instrument left.
        Dim ffi As Integer = IIf(TurbineMode, TURB_DATA.FUEL_FLOW_IDX, MFD_MAP_IDX.FF_MAP_IDX)
        Dim rpmi As Integer = IIf(TurbineMode, TURB_DATA.TORQUE_IDX, MFD_MAP_IDX.RPM_MAP_IDX)
        Dim ff As LimitData = EDM.Limits(ffi)
        Dim top As Integer = ff(ff.RangeCnt - 1)
        Dim rpm As String = EDM.Limits(rpmi).ToString
        convert.Invoke(EDM, New Object() {EDM.Gauges(ffi), 0, 2})
        convert.Invoke(EDM, New Object() {EDM.Gauges(rpmi), 0, 2})
        ' Tenths of gallons to whole liters.
        Assert.InRange(ff(ff.RangeCnt - 1) / top, 0.375, 0.38)
        Assert.Equal(0, EDM.Gauges(ffi).DispCfg.dp_loc And DP_Flags.DP_BIT)
        Assert.Equal(rpm, EDM.Limits(rpmi).ToString)
    End Sub

    <Fact>
    Public Sub ChtAndEgtEnabledReadAndWriteTheirBits()
        Dim c As New CfgData
        c.CHT_Enabled(3) = True
        c.CHT_Enabled(7) = True
        Assert.True(c.CHT_Enabled(3))
        Assert.True(c.CHT_Enabled(0))
        Assert.False(c.CHT_Enabled(4))
        Assert.Equal(CfgData.Cfg0Bits.CHT3_Enable, c.cfg0 And CfgData.Cfg0Bits.CHT_Any_Enabled)
        c.CHT_Enabled(3) = False
        c.CHT_Enabled(7) = False
        Assert.False(c.CHT_Enabled(0))
        c.EGT_Enabled(9) = True
        Assert.True(c.EGT_Enabled(9))
        Assert.True(c.EGT_Enabled(0))
        ' Index 0 only reads.
        c.EGT_Enabled(0) = False
        Assert.True(c.EGT_Enabled(9))
        ' A primary instrument with EGT_Primary keeps its EGT bits.
        c.cfg4 = c.cfg4 Or CfgData.Cfg4Bits.EGT_Primary
        c.cfg7 = c.cfg7 Or CfgData.Cfg7Bits.PRIMARY_INSTRUMENT
        c.EGT_Enabled(9) = False
        Assert.True(c.EGT_Enabled(9))
    End Sub

End Class
