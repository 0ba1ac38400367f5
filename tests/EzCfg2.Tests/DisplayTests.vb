Imports System.Reflection
Imports EzCfg2

' The display page (WizDisplay) with its gauge editors, and the scale rules it draws with.
Public Class DisplayTests

    ' A double click on a gauge control, as the user gives it.
    Private Shared Sub DoubleClick(ctl As Control)
        Raise(ctl, "OnDoubleClick")
    End Sub

    ' A left-button mouse event at height y on the control, as the user gives it.
    Private Shared Sub Mouse(ctl As Control, onName As String, y As Integer)
        GetType(Control).GetMethod(onName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 20, y, 0)})
    End Sub

    ' The control paints itself, as on the screen.
    Private Shared Sub Draw(ctl As Control)
        Using b As New Bitmap(ctl.Width, ctl.Height)
            ctl.DrawToBitmap(b, New Rectangle(Point.Empty, b.Size))
        End Using
    End Sub

    ' The height of value v on a linear gauge (its scale runs from 18 px below the top to 6 px above the bottom).
    Private Shared Function RowOf(g As AxLGAUGELib.AxLGauge, v As Double) As Integer
        Return CInt(g.Height - 6 - (v - g.ScaleMin) / (g.ScaleMax - g.ScaleMin) * (g.Height - 24))
    End Function

    ' The wizard on the display page of a connected instrument.
    Private Shared Function OpenPage(unit As Instrument, ByRef w As Wizard) As WizDisplay
        w = Program.Start()
        w.Show()
        Assert.True(unit.Connect())
        w.ShowPage(PageNames.DISPLAY_CFG)
        Return Pages(PageNames.DISPLAY_CFG)
    End Function

    <Fact>
    Public Sub WalkShowsGaugesReadFromInstrument()
        Using unit As New Instrument
            Dim w As Wizard = Program.Start()
            w.Show()
            Assert.True(unit.Connect())
            For i As Integer = 1 To 5
                If PageIndex = PageNames.DISPLAY_CFG Then Exit For
                w.btnNext.PerformClick()
            Next
            Assert.Equal(PageNames.DISPLAY_CFG, CType(PageIndex, PageNames))
            Dim page As WizDisplay = Pages(PageNames.DISPLAY_CFG)
            ' Slot 0 shows OIL-T, 100 to 250 in yellow, lime and red bands.
            Assert.Equal("OIL-T", page.Gauge0.Caption)
            Assert.Equal(3, page.Gauge0.Bands)
            page.Gauge0.BandID = 2
            Assert.Equal(230.0, page.Gauge0.BandStart)
            Assert.Equal(Color.Red, page.Gauge0.BandColor)
            Assert.DoesNotContain("OIL-T", page.lbGauges.Items.Cast(Of String)())
            ' The RPM dial and its alarm: 2000 green to 2700 red.
            Assert.Equal(2, page.RPM.Annulars)
            Assert.Equal(2700D, page.RPMHiAlarm.Value)
            Assert.Equal(32D, page.MapHiAlarm.Value)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ClickedSlotTakesSelectedListValue()
        Using unit As New Instrument
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            Assert.Equal("FUEL-P", page.Gauge2.Caption)
            page.lbGauges.SelectedItem = "HCHT"
            Raise(page.Gauge2, "OnEnter")
            Assert.Equal("HCHT", page.Gauge2.Caption)
            Assert.Equal(CByte(MFD_MAP_IDX.HCHT_MAP_IDX), EDM.GetGauge(2).DispCfg.limit_idx)
            ' HCHT is 250 to 500 with its yellow band from 450.
            page.Gauge2.BandID = 1
            Assert.Equal(450.0, page.Gauge2.BandStart)
            Assert.DoesNotContain("HCHT", page.lbGauges.Items.Cast(Of String)())
            Assert.Contains("FUEL-P", page.lbGauges.Items.Cast(Of String)())
            Assert.True(EDM.DisplayChanged)
            ' A model 950 configures no gauge, so its list holds EGT as well; EGT takes a slot too.
            EDM.Cfg.cfg7 = EDM.Cfg.cfg7 Or CfgData.Cfg7Bits.BLIND_ENABLE
            w.btnNext.PerformClick()
            w.btnPrev.PerformClick()
            page.lbGauges.SelectedItem = "EGT"
            Raise(page.Gauge2, "OnEnter")
            Assert.Equal(CByte(MFD_MAP_IDX.EGT_MAP_IDX), EDM.GetGauge(2).DispCfg.limit_idx)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SavedGaugeEditReachesInstrument()
        Using unit As New Instrument
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            DoubleClick(page.Gauge0)
            Assert.True(page.HighAlarm.Visible)
            ' The 230 pointer dragged to 240 in two moves sets the high alarm.
            Mouse(page.Gauge, "OnMouseDown", RowOf(page.Gauge, 230))
            Mouse(page.Gauge, "OnMouseMove", RowOf(page.Gauge, 235))
            Mouse(page.Gauge, "OnMouseMove", RowOf(page.Gauge, 240))
            Mouse(page.Gauge, "OnMouseUp", RowOf(page.Gauge, 240))
            Assert.Equal(240D, page.HighAlarm.Value)
            page.Band2.SelectedColor = 4
            page.btnPreview.PerformClick()
            page.Unzoom.PerformClick()
            ' OIL-T is limit 16: 100, 100 (low alarm), 240 (high alarm), 250.
            Assert.Equal(240S, EDM.Limits(16)(2))
            Assert.Equal(CByte(&HC4), EDM.Gauges(16).DispCfg.colors(1))
            Assert.Equal(240, EDM.Cfg.oilt_hi)
            Assert.True(EDM.DisplayChanged)
            ' Opening the VOLTS editor (slot 3) leaves OIL-T's scale alone, also when the page is shown again;
            ' a minimum typed above the maximum previews a scale with no span.
            DoubleClick(page.Gauge3)
            page.GaugeMin.Value = page.GaugeMax.Value + 2
            page.btnPreview.PerformClick()
            Draw(page.Gauge)
            page.btnCancel.PerformClick()
            w.btnNext.PerformClick()
            w.btnPrev.PerformClick()
            page.Gauge0.BandID = 2
            Assert.Equal(240.0, page.Gauge0.BandStart)
            Assert.Same(page.GaugeArray, page.GetChildAtPoint(New Point(10, 10)))
            Assert.True(w.btnNext.Enabled)
            ' The Save page writes it; the instrument gives it back on the next read.
            Assert.True(CType(Pages(PageNames.FINISH_UP), WizSave).Save())
            EDM.Close()
            Assert.True(unit.Connect())
            Assert.Equal(240S, EDM.Limits(16)(2))
            ' The low pointer dragged above the high one: the high alarm is the top pointer.
            DoubleClick(page.Gauge0)
            Mouse(page.Gauge, "OnMouseDown", RowOf(page.Gauge, 100))
            Mouse(page.Gauge, "OnMouseMove", RowOf(page.Gauge, 245))
            Mouse(page.Gauge, "OnMouseUp", RowOf(page.Gauge, 245))
            Assert.Equal(245D, page.HighAlarm.Value)
            page.btnCancel.PerformClick()
            ' OIL-P's 80 pointer dragged below its 10 one: the low alarm is the bottom pointer.
            DoubleClick(page.Gauge1)
            Mouse(page.Gauge, "OnMouseDown", RowOf(page.Gauge, 80))
            Mouse(page.Gauge, "OnMouseMove", RowOf(page.Gauge, 5))
            Mouse(page.Gauge, "OnMouseUp", RowOf(page.Gauge, 5))
            Assert.Equal(5D, page.LowAlarm.Value)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TurbineGaugeEditSurvivesReconnect()
        Using unit As New Instrument(turbine:=True)
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            ' ITT (limit 5): 100 to 1000, red band from 850.
            DoubleClick(page.TG05)
            page.GaugeMax.Value = 1000
            page.GaugeMin.Value = 100
            page.Band3.Value = 850
            page.btnPreview.PerformClick()
            page.Unzoom.PerformClick()
            Assert.True(CType(Pages(PageNames.FINISH_UP), WizSave).Save())
            EDM.Close()
            Assert.True(unit.Connect())
            Dim l As LimitData = EDM.Limits(5)
            Assert.Equal(850S, l(l.RangeCnt - 2))
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SavedRPMEditChangesLimitsAndAlarm()
        Using unit As New Instrument
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            DoubleClick(page.RPM)
            page.RPMHiAlarm.Value = 2600
            ' Fields the user cleared and left.
            Type(page.RPMMax, "")
            Raise(page.RPMMax, "OnLostFocus")
            Type(page.RPMHiAlarm, "")
            Raise(page.RPMHiAlarm, "OnLostFocus")
            page.btnPreviewRPM.PerformClick()
            page.RPMUnzoom.PerformClick()
            Dim l As LimitData = EDM.Limits(MFD_MAP_IDX.RPM_MAP_IDX)
            Assert.Equal(2600S, l(l.RangeCnt - 2))
            Assert.Equal(2600, EDM.Cfg.rpm_lim)
            Assert.True(EDM.DisplayChanged)
            Assert.Same(page.GaugeArray, page.GetChildAtPoint(New Point(10, 10)))
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SavedMAPEditChangesLimitsInTenths()
        Using unit As New Instrument
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            DoubleClick(page.MAP)
            ' MAP needs a high alarm, so its top band is the locked red one.
            Assert.True(page.MAPBand2.HighOrLowLimit)
            page.MapHiAlarm.Value = 30.5D
            Type(page.MapMax, "")
            Raise(page.MapMax, "OnLostFocus")
            page.btnPreviewMAP.PerformClick()
            page.MapUnzoom.PerformClick()
            Dim l As LimitData = EDM.Limits(MFD_MAP_IDX.MAP_MAP_IDX)
            Assert.Equal(305S, l(l.RangeCnt - 2))
            Assert.Equal(305, EDM.Cfg.map_lim)
            Assert.Equal(30.5D, page.MapHiAlarm.Value)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DefaultsButtonsLoadDefaultLimitsIntoEditors()
        Using unit As New Instrument
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            Dim dflt As New Defaults(EDM.Version)
            DoubleClick(page.RPM)
            page.RPMHiAlarm.Value = 2600
            page.btnDefaultRPM.PerformClick()
            Dim l As LimitData = dflt.Limits(MFD_MAP_IDX.RPM_MAP_IDX)
            Assert.Equal(CDec(l(l.RangeCnt - 2)), page.RPMHiAlarm.Value)
            Assert.Equal(CDec(l(l.RangeCnt - 1)), page.RPMMax.Value)
            page.btnRPMCancel.PerformClick()
            DoubleClick(page.MAP)
            page.MapHiAlarm.Value = 30
            page.btnMAPDefaults.PerformClick()
            l = dflt.Limits(MFD_MAP_IDX.MAP_MAP_IDX)
            Assert.Equal(CDec(l(l.RangeCnt - 2) / 10), page.MapHiAlarm.Value)
            Assert.Equal(CDec(l(l.RangeCnt - 1) / 10), page.MapMax.Value)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MAPBandsFollowTheirOwnEditor()
        Using unit As New Instrument
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            ' OIL-T's low alarm locks the linear editor's band 1; MAP band 1 must not copy it.
            DoubleClick(page.Gauge0)
            page.btnCancel.PerformClick()
            DoubleClick(page.MAP)
            Dim min As Decimal = page.MapMin.Value
            page.MAPBand1.Value = 12
            Assert.Equal(min, page.MapMin.Value)
            ' A fifth band above the scale raises the scale maximum.
            page.MapBandCnt.Value = 5
            page.MAPBand5.Value = 45
            Assert.Equal(45D, page.MapMax.Value)
            ' A minimum typed above the maximum previews a dial with no span.
            page.MapMin.Value = 50
            page.btnPreviewMAP.PerformClick()
            Draw(page.MapGauge)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RPMPreviewTakesZeroFloorFromRPMBand()
        Using unit As New Instrument
            Dim w As Wizard = Nothing
            Dim page As WizDisplay = OpenPage(unit, w)
            ' The linear editor's band 1 starts at 0 for OIL-P (slot 1); RPM starts at 2000.
            DoubleClick(page.Gauge1)
            page.btnCancel.PerformClick()
            DoubleClick(page.RPM)
            page.btnPreviewRPM.PerformClick()
            Assert.Equal(CByte(16), EDM.GetGauge(9).DispCfg.dp_loc)
            w.Close()
        End Using
    End Sub

    <Theory>
    <InlineData(45.0, 50.0)>
    <InlineData(225.0, 250.0)>
    Public Sub IntegralLimitsKeepTheTopOfTheScale(top As Double, expected As Double)
        Dim max As Double = top, min As Double = 0
        Dim steps As Integer = ScaleUtils.ChooseStepSize(max, min, ScaleUtils.GAUGE_TYPE.OTHER)
        ScaleUtils.create_integral_limits(max, min, "", steps, ScaleUtils.GAUGE_TYPE.OTHER)
        Assert.Equal(expected, max)
        Assert.Equal(0.0, min)
    End Sub

End Class
