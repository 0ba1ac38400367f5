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
        Return CType(OpenPage(PageNames.ALARM_INFO), WizAlarms)
    End Function

    ' Types each alarm (control name, value shown) and checks the Cfg field it lands in (instrument
    ' units); the page must show them all again after Next and Back, and after a second Open.
    Private Sub RoundTrip(ByVal inst As Instrument, ByVal prepare As Action, ByVal ParamArray alarms As (name As String, shown As Decimal, raw As Integer, cfg As Func(Of Integer))())
        Assert.True(inst.Connect())
        prepare()
        Dim page As WizAlarms = OpenAlarms()
        For Each a In alarms
            Ctl(page, a.name).Value = a.shown
            Assert.Equal(a.name & "=" & a.raw, a.name & "=" & a.cfg())
        Next
        WizardForm.btnNext.PerformClick()
        WizardForm.btnPrev.PerformClick()
        Shows(page, alarms)
        Assert.True(CType(Pages(PageNames.FINISH_UP), WizSave).Save())
        WizardForm.Close()

        Assert.True(inst.Connect())
        prepare()
        Shows(OpenAlarms(), alarms)
        WizardForm.Close()
    End Sub

    Private Function Ctl(ByVal page As WizAlarms, ByVal name As String) As TELVERIA_UpDownCtl
        Return CType(page.Controls.Find(name, True)(0), TELVERIA_UpDownCtl)
    End Function

    Private Sub Shows(ByVal page As WizAlarms, ByVal alarms As (name As String, shown As Decimal, raw As Integer, cfg As Func(Of Integer))())
        For Each a In alarms
            Assert.Equal(a.name & "=" & a.shown, a.name & "=" & Ctl(page, a.name).Value)
        Next
    End Sub

    <Fact>
    Public Sub PistonAlarmsLandInCfgAndReadBackAfterSave()
        Using inst As New Instrument()
            ' The CDT alarm shows with its probe on.
            RoundTrip(inst, Sub()
                                ClearDisplay(MFD_MAP_IDX.HP_MAP_IDX)
                                EDM.Cfg.CDT_Enable = True
                            End Sub,
                ("HiAmps", 30D, 30, Function() EDM.Cfg.amp_lim),
                ("HiBatt", 29.5D, 295, Function() EDM.Cfg.bat_hi),
                ("LowBatt", 23.5D, 235, Function() EDM.Cfg.bat_lo),
                ("HiCLD", 70D, 70, Function() EDM.Cfg.hi_cld),
                ("HiDif", 450D, 450, Function() EDM.Cfg.egt_dif),
                ("HiCDT", 320D, 320, Function() EDM.Cfg.cdt_limit),
                ("LowEnd", 15D, 15, Function() EDM.Cfg.low_end),
                ("LowRem", 12D, 120, Function() EDM.Cfg.low_rem),
                ("LowFF", 1.5D, 15, Function() EDM.Cfg.ff_lo),
                ("HiFP", 7.5D, 75, Function() EDM.Cfg.fp_hi),
                ("LowFP", 1D, 10, Function() EDM.Cfg.fp_lo),
                ("HiMAP", 30.5D, 305, Function() EDM.Cfg.map_lim),
                ("HiOilT", 220D, 220, Function() EDM.Cfg.oilt_hi),
                ("LowOilT", 90D, 90, Function() EDM.Cfg.oilt_lo),
                ("HiOilP", 95D, 95, Function() EDM.Cfg.oilp_hi),
                ("LowOilP", 15D, 15, Function() EDM.Cfg.oilp_lo),
                ("HiRPM", 2600D, 2600, Function() EDM.Cfg.rpm_lim))
        End Using
    End Sub

    <Fact>
    Public Sub TurbineAlarmsLandInCfgInInstrumentUnits()
        Using inst As New Instrument(turbine:=True)
            ' Torque, Ng, fuel flow, fuel remaining and volts are held in tenths.
            RoundTrip(inst, Sub() ClearDisplay(TURB_DATA.MPG_IDX),
                ("HiTorque", 190D, 1900, Function() EDM.Cfg.Torque_lim),
                ("HiNg", 102D, 1020, Function() EDM.Cfg.Ng_hi_lim),
                ("LowNg", 95D, 950, Function() EDM.Cfg.Ng_lo_lim),
                ("HiNp", 2100D, 2100, Function() EDM.Cfg.Np_lim),
                ("HiITT", 750D, 750, Function() EDM.Cfg.ITT_lim),
                ("LowFF", 4.5D, 45, Function() EDM.Cfg.ff_lo),
                ("HiBatt", 29.5D, 295, Function() EDM.Cfg.bat_hi),
                ("LowEnd", 15D, 15, Function() EDM.Cfg.low_end),
                ("LowRem", 12D, 120, Function() EDM.Cfg.low_rem),
                ("HiOilT", 220D, 220, Function() EDM.Cfg.oilt_hi),
                ("LowOilP", 15D, 15, Function() EDM.Cfg.oilp_lo))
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
