Imports EzCfg2
Imports WizardPanel

' The alarms page (ALARM_INFO) against the instrument stand-in.
Public Class AlarmsTests

    ' Alarms of gauges on the display are edited on the display page; this takes every gauge off
    ' it (all slots show gauge idx) so that the alarms page edits them all.
    Private Sub ClearDisplay(ByVal idx As Integer)
        For slot As Integer = 0 To 11
            EDM.SetGauge(idx, slot)
        Next
    End Sub

    ' Starts the program and shows the alarms page, which loads on entering.
    Private Function OpenAlarms() As WizAlarms
        Dim w As Wizard = Program.Start()
        w.Show()
        w.ShowPage(PageNames.ALARM_INFO)
        Return CType(Pages(PageNames.ALARM_INFO), WizAlarms)
    End Function

    ' Sets each control to its shown value and checks the Cfg field it lands in (instrument units).
    Private Sub Edit(ByVal ParamArray edits As (ctl As TELVERIA_UpDownCtl, shown As Decimal, raw As Integer, cfg As Func(Of Integer))())
        For Each e In edits
            e.ctl.Value = e.shown
            Assert.Equal(e.ctl.Name & "=" & e.raw, e.ctl.Name & "=" & e.cfg())
        Next
    End Sub

    <Fact>
    Public Sub PistonAlarmsLandInCfgAndReadBackAfterSave()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            ClearDisplay(MFD_MAP_IDX.HP_MAP_IDX)
            Dim page As WizAlarms = OpenAlarms()
            ' Read back from the instrument: Open copies these Cfg fields into the gauge limits
            ' that LoadAlarms shows.
            Dim readBack As (ctl As TELVERIA_UpDownCtl, shown As Decimal, raw As Integer, cfg As Func(Of Integer))() = {
                (page.HiAmps, 30D, 30, Function() EDM.Cfg.amp_lim),
                (page.HiBatt, 29.5D, 295, Function() EDM.Cfg.bat_hi),
                (page.LowBatt, 23.5D, 235, Function() EDM.Cfg.bat_lo),
                (page.HiCLD, 50D, 50, Function() EDM.Cfg.hi_cld),
                (page.HiDif, 400D, 400, Function() EDM.Cfg.egt_dif),
                (page.LowEnd, 15D, 15, Function() EDM.Cfg.low_end),
                (page.LowRem, 12.5D, 125, Function() EDM.Cfg.low_rem),
                (page.HiFP, 7.5D, 75, Function() EDM.Cfg.fp_hi),
                (page.LowFP, 0.8D, 8, Function() EDM.Cfg.fp_lo),
                (page.HiMAP, 30.5D, 305, Function() EDM.Cfg.map_lim),
                (page.HiOilT, 220D, 220, Function() EDM.Cfg.oilt_hi),
                (page.LowOilT, 90D, 90, Function() EDM.Cfg.oilt_lo),
                (page.HiOilP, 95D, 95, Function() EDM.Cfg.oilp_hi),
                (page.LowOilP, 15D, 15, Function() EDM.Cfg.oilp_lo),
                (page.HiRPM, 2600D, 2600, Function() EDM.Cfg.rpm_lim)}
            Edit(readBack)
            Edit((page.LowFF, 1.5D, 15, Function() EDM.Cfg.ff_lo))
            Assert.True(CType(Pages(PageNames.FINISH_UP), WizSave).Save())
            WizardForm.Close()

            Assert.True(inst.Connect())
            ClearDisplay(MFD_MAP_IDX.HP_MAP_IDX)
            page = OpenAlarms()
            For Each e In readBack
                Assert.Equal(e.ctl.Name & "=" & e.shown, e.ctl.Name & "=" & e.ctl.Value)
            Next
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TurbineAlarmsLandInCfgInInstrumentUnits()
        Using inst As New Instrument(turbine:=True)
            Assert.True(inst.Connect())
            ClearDisplay(TURB_DATA.MPG_IDX)
            Dim page As WizAlarms = OpenAlarms()
            ' Torque and Ng are held in tenths, fuel flow in tenths of gallons.
            Edit((page.HiTorque, 150D, 1500, Function() EDM.Cfg.Torque_lim),
                 (page.HiNg, 102D, 1020, Function() EDM.Cfg.Ng_hi_lim),
                 (page.LowNg, 95D, 950, Function() EDM.Cfg.Ng_lo_lim),
                 (page.HiNp, 2100D, 2100, Function() EDM.Cfg.Np_lim),
                 (page.HiITT, 750D, 750, Function() EDM.Cfg.ITT_lim),
                 (page.LowFF, 4.5D, 45, Function() EDM.Cfg.ff_lo))
            WizardForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PrimaryAlarmDoesNotChange()
        Using inst As New Instrument()
            Assert.True(inst.Connect())
            ' A primary unit whose fuel flow alarm is primary (fuel pressure's is not).
            EDM.Cfg.FFLW_Primary = True
            EDM.Cfg.cfg7 = EDM.Cfg.cfg7 Or CfgData.Cfg7Bits.PRIMARY_INSTRUMENT
            Assert.True(LowLimitPrimary(EngArg.FuelFlow))
            ClearDisplay(MFD_MAP_IDX.HP_MAP_IDX)
            Dim page As WizAlarms = OpenAlarms()
            Dim shown As Decimal = page.LowFF.Value
            Dim ff As Integer = EDM.Cfg.ff_lo
            page.LowFF.Value = shown + 1
            Assert.Equal(shown, page.LowFF.Value)
            Assert.Equal(ff, EDM.Cfg.ff_lo)
            WizardForm.Close()
        End Using
    End Sub

End Class
