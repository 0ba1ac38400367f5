Imports EzCfg2

' The expert pages Probes & options (PROBE_CFG) and LCD options (LCD_CFG), against the stand-in.
Public Class ExpertCfgTests

    <Fact>
    Public Sub FuelPressureBoxOffAndOnChangesCfgAndItsGauge()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            Dim page As ExpertCfg = CType(OpenPage(PageNames.PROBE_CFG), ExpertCfg)
            Dim g As Gauge = EDM.Gauges(MFD_MAP_IDX.FUELP_MAP_IDX)
            Dim ld As LimitData = EDM.Limits(g.DispCfg.limit_idx)
            ' The stand-in has transducer 1: its gauge is in tenths of PSI (0, 5, 80, 100).
            Assert.True(page.cbFP1.Checked)
            page.cbFP1.Checked = False
            Assert.False(page.cbFP1.Checked)
            Assert.False(EDM.Cfg.FuelP_Enable)
            page.cbFP1.Checked = True
            Assert.True(EDM.Cfg.FuelP_Enable)
            Assert.Equal(1, EDM.Cfg.FPTransducer)
            ' Transducer 3 reads whole PSI: the gauge and the alarms move down a scale.
            page.cbFP3.Checked = True
            Assert.True(EDM.Cfg.FuelP_Enable)
            Assert.Equal(3, EDM.Cfg.FPTransducer)
            Assert.Equal(New Integer() {0, 1, 8, 10}, Enumerable.Range(0, ld.RangeCnt).Select(Function(i) CInt(ld(i))).ToArray())
            Assert.Equal(0, g.DispCfg.dp_loc And 1)
            Assert.Equal(8, EDM.Cfg.fp_hi)
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PrimaryUnitLocksTheBoxesOfItsPrimaryProbes()
        Using inst As New Instrument(turbine:=True)
            Assert.True(inst.Connect())
            ' A primary unit whose Np is primary (and not fitted); Ng is not primary.
            EDM.Cfg.Np_Enable = False
            EDM.Cfg.Np_Primary = True
            EDM.Cfg.cfg7 = EDM.Cfg.cfg7 Or CfgData.Cfg7Bits.PRIMARY_INSTRUMENT
            Dim page As ExpertCfg = CType(OpenPage(PageNames.PROBE_CFG), ExpertCfg)
            Assert.False(page.cbN2.Enabled)
            Assert.False(EDM.Cfg.Np_Enable)
            Assert.True(page.cbN1.Enabled)
            page.cbN1.Checked = False
            Assert.False(EDM.Cfg.Ng_Enable)
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CrbOffOnOlderFirmwareClearsTheCdtBitThatHoldsIt()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            ' Firmware before 107858 stores CRB as CDT with IAT off.
            GetType(EDM9xx).GetField("m_Build", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(EDM, 850)
            Dim page As ExpertCfg = CType(OpenPage(PageNames.PROBE_CFG), ExpertCfg)
            page.cbCRB.Checked = True
            Assert.True(EDM.Cfg.CDT_Enable And Not EDM.Cfg.IAT_Enable)
            page.cbCRB.Checked = False
            Assert.False(EDM.Cfg.CDT_Enable)
            WizardForm.Close()
        End Using
    End Sub

End Class
