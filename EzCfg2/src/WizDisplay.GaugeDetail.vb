' Runs the gauge-detail editor of the display wizard page. A double-click on an overview gauge
' copies that gauge's bands, colours, scale, tics and pointer into the preview dial Gauge and the
' band and alarm spin controls, and disables wizard navigation. A save handler reads the previewed
' bands (or the RPM/MAP rings) back as a points array holding one more entry than there are bands,
' plus one colour per band. SaveGauge scales those points into the limit record, re-applies the
' required alarms and rebuilds the overview. LastCtlUsed ties the opened gauge to its save, and
' InitDetail is true while the editor is being filled.
Option Strict Off
Option Explicit On 
Imports WizardPanel
Imports EDMBase
Partial Public Class WizDisplay
	Inherits WizardPanel.WizardPanel
	
    ''' <summary>
    ''' Casts Parent to Wizard, so this throws if the panel isn't hosted in a Wizard. Next, Prev and
    ''' Finish always change together, and the wizard stays locked until a save or cancel passes
    ''' True.
    ''' </summary>
    Private Sub EnableNavigation(ByVal flag As Boolean)
        Dim wiz As Wizard = CType(Me.Parent, Wizard)
        With wiz
            .btnNext.Enabled = flag
            .btnPrev.Enabled = flag
            .btnFinish.Enabled = flag
        End With
    End Sub

    ''' <summary>
    ''' One cancel for the band, RPM and MAP editors. No limit data is written here, so the edits
    ''' left in the editor controls are simply dropped. The turbine or piston overview is brought
    ''' back according to the configuration.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click, btnRPMCancel.Click, btnMAPCancel.Click
        If Globals.EDM.Cfg.Turbine_EDM Then
            TurbineArray.BringToFront()
        Else
            GaugeArray.BringToFront()
        End If
        EnableNavigation(True)
        Status = "Gauge changes not saved"
    End Sub

    ''' <summary>
    ''' Save of the gauge editor: the previewed bands of Gauge go into the limits of the gauge
    ''' that was double-clicked.
    ''' </summary>
    Private Sub Unzoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Unzoom.Click
        ' The upper bound Gauge.Bands gives Bands+1 points, and c gets one colour per band. Each
        ' pass writes p(i+1) from a band stop, which the next pass overwrites with the following
        ' band's start. For example, bands 0–50 green, 50–80 yellow and 80–100 red give p =
        ' {0,50,80,100} and c = {green,yellow,red}.
        Dim p(Gauge.Bands) As Double
        Dim c(Gauge.Bands - 1) As Color
        For i As Integer = 0 To Gauge.Bands - 1
            ' BandID picks which band BandStart, BandStop and BandColor read on the next lines.
            Gauge.BandID = i
            p(i) = Gauge.BandStart
            p(i + 1) = Gauge.BandStop
            c(i) = Gauge.BandColor
        Next
        ' The low five bits of the opened gauge's Tag give its display slot (0–31), the same
        ' decoding the double-click uses, so the save lands on the gauge that was opened.
        SaveGauge(CByte(LastCtlUsed.Tag And 31), p, c)
    End Sub

    ''' <summary>
    ''' Save of the RPM and MAP editors: the previewed rings of the editor's dial go into the
    ''' limits of the RPM or MAP gauge.
    ''' </summary>
    Private Sub RPMUnzoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPMUnzoom.Click, MapUnzoom.Click
        ' Same points-and-colours layout as the band editor, built from annular rings. Both IIf
        ' branches are plain fields, so evaluating both does no harm.
        Dim ctl As AxAGAUGELib.AxAGauge = IIf(sender Is RPMUnzoom, RPMGauge, MapGauge)
        Dim p(ctl.Annulars) As Double
        Dim c(ctl.Annulars - 1) As Color
        For i As Integer = 0 To ctl.Annulars - 1
            ctl.AnnularID = i
            p(i) = ctl.AnnularStartValue
            p(i + 1) = ctl.AnnularStopValue
            c(i) = ctl.AnnularColor
        Next
        ' RPM and MAP have fixed slots in GaugeLocs instead of a slot taken from a Tag.
        SaveGauge(IIf(sender Is RPMUnzoom, GaugeLocs.RPM_X_RPM, GaugeLocs.MAP_X_MAP), p, c)
    End Sub

    ''' <summary>
    ''' Writes the edited points (shown units, one more than the bands) and band colours into the
    ''' limits and display colours of the gauge in display slot disp_idx, copies its required
    ''' alarms into the configuration, then returns to the overview rebuilt from them.
    ''' </summary>
    Private Sub SaveGauge(ByVal disp_idx As Byte, ByVal p() As Double, ByVal c() As Color)
        Try
            Dim d As DisplayCfgData = Globals.EDM.GetGauge(disp_idx).DispCfg
            Dim l As LimitData = Globals.EDM.Limits(d.limit_idx)
            ' Shown values are multiplied by StoredPerShown and rounded to Short. With a scale of
            ' 10, 14.5 is stored as 145. Math.Round rounds halves to even, so 14.25 becomes 142,
            ' not 143.
            Dim scale As Integer = StoredPerShown(d)
            ' The point count is always the band count plus one.
            l.RangeCnt = p.Length
            ' A value outside the Short range throws OverflowException into the Catch. Points
            ' already written stay written, and the overview isn't rebuilt.
            For i As Integer = 0 To p.Length - 1
                l(i) = CShort(Math.Round(p(i) * scale))
            Next
            For i As Integer = 0 To c.Length - 1
                ' c has exactly one entry per band, so only that many display colour slots are
                ' overwritten.
                d.colors(i) = ColorNoLookup(c(i))
            Next
            ' These run after the new points are written, so SetHighLimit and SetLowLimit act on
            ' the edited ranges.
            If HighLimitRequired(d.data_idx) Then Globals.EDM.SetHighLimit(d.limit_idx)
            If LowLimitRequired(d.data_idx) Then Globals.EDM.SetLowLimit(d.limit_idx)
            Globals.EDM.DisplayChanged = True
            ' The overview is rebuilt from the updated configuration, which leaves the detail
            ' editor behind.
            LoadGaugeData()
            Status = "Gauge changes saved"
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
        ' Outside the Try, so navigation comes back even when the save threw.
        EnableNavigation(True)
    End Sub
    ''' <summary>
    ''' Setting True disables all three save buttons, and False enables them again.
    ''' </summary>
    Private Property NeedPreview() As Boolean
        Get
            Return m_NeedPreview
        End Get
        Set(ByVal Value As Boolean)
            m_NeedPreview = Value
            RPMUnzoom.Enabled = Not Value
            MapUnzoom.Enabled = Not Value
            Unzoom.Enabled = Not Value
        End Set
    End Property
    ''' <summary>
    ''' Only restricts anything when the primary configuration is locked. Above version 107818 it
    ''' asks the EDM whether the index is primary. Otherwise only indices 0 and 15 pass, so a
    ''' locked, older unit with LimitIdx 3 returns False.
    ''' </summary>
    Private Function OKtoChange(ByVal LimitIdx As Integer) As Boolean
        If Globals.PrimaryCfgLocked Then
            If Globals.EDM.FullVersion > 107818 Then
                If Globals.EDM.IsPrimary(LimitIdx) Then
                    Return False
                End If
            Else
                If LimitIdx = 0 Then
                    Return True
                End If
                If LimitIdx = 15 Then
                    Return True
                End If
                Return False
            End If
        End If
        Return True
    End Function
	''' <summary>
	''' Only left and right tank gauges are touched: the low-level alarm becomes the stop of band 0
	''' and the start of band 1. This needs at least two bands.
	''' </summary>
	Private Sub EnforceLowTankAlarm(ByRef ctl As AxLGAUGELib.AxLGauge)
		Dim g As Gauge
		Dim LowValue As Double
		'UPGRADE_WARNING: Couldn't resolve default property of object ctl.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		g = Globals.EDM.GetGauge(CByte(ctl.Tag And 31))
		
		LowValue = Globals.EDM.Cfg.LowLVLLAlarm
        ' With fuel units index 0 the stored alarm is divided by 10, so 55 becomes 5.5.
        If Globals.EDM.FuelUnitsIndex = 0 Then LowValue = LowValue / 10
		
		Select Case g.DispCfg.limit_idx
            Case Globals.MFD_MAP_IDX.LTL_MAP_IDX, Globals.MFD_MAP_IDX.RTL_MAP_IDX
				ctl.BandID = 0 'BandID is 0 based - bands is not
                ctl.BandStop = LowValue
                ctl.BandID = 1
                ctl.BandStart = LowValue
		End Select
	End Sub
    ''' <summary>
    ''' Debug output of the five editor colours, one per band spinner.
    ''' </summary>
    Private Sub DumpColors()
        Dim i As Integer
        For i = 0 To 4 '5 colors
            Globals.DbgOut("Color " & CStr(i) & ": " & GaugeColors(i).ToString)
        Next
    End Sub
    ''' <summary>
    ''' Same debug output for the stored display colours, after they are looked up as Color values.
    ''' </summary>
    Private Sub DumpColors(ByRef g As DisplayCfgData)
        Dim i As Integer
        For i = 0 To 4 '5 colors
            Globals.DbgOut("Color " & CStr(i) & ": " & Globals.ColorLookup(g.colors(i)).ToString)
        Next
    End Sub
    ''' <summary>
    ''' Forces alarm colours in GaugeColors and flags the band spinners. A primary item on a primary
    ''' configuration locks the band count and flags bands 2–5. A required low limit makes band 0
    ''' red.
    ''' </summary>
    Private Sub LockAlarmColors(ByRef g As DisplayCfgData, ByVal NeedHighLimit As Boolean, ByVal NeedLowLimit As Boolean)
        Dim locked As Boolean = False

        If Globals.EDM.Cfg.IsPrimary AndAlso Globals.PrimaryValue(g.data_idx) Then
            locked = True
        End If

        If NeedLowLimit Then
            GaugeColors(0) = Color.Red
        End If
        BandCnt.Enabled = Not locked
        Band1.HighOrLowLimit = NeedLowLimit
        Band5.HighOrLowLimit = locked
        Band4.HighOrLowLimit = locked
        Band3.HighOrLowLimit = locked
        Band2.HighOrLowLimit = locked

        ' The top band, chosen by BandCnt, takes the high alarm value and turns red. BandCnt 1
        ' matches no case. With BandCnt 2 and both limits, band 0's red is overwritten by lime,
        ' leaving lime then red. With BandCnt 3 and a low limit, the colours are red, lime, red.
        If NeedHighLimit Then
            Select Case BandCnt.Value

                Case 5
                    Band5.HighOrLowLimit = IIf(locked, True, NeedHighLimit)
                    Band5.Value = HighAlarm.Value
                    GaugeColors(4) = Color.Red
                Case 4
                    Band4.HighOrLowLimit = IIf(locked, True, NeedHighLimit)
                    Band4.Value = HighAlarm.Value
                    GaugeColors(3) = Color.Red
                Case 3
                    Band3.HighOrLowLimit = IIf(locked, True, NeedHighLimit)
                    Band3.Value = HighAlarm.Value
                    GaugeColors(2) = Color.Red
                    If NeedLowLimit Then GaugeColors(1) = Color.Lime
                Case 2
                    Band2.HighOrLowLimit = IIf(locked, True, NeedHighLimit)
                    Band2.Value = HighAlarm.Value
                    GaugeColors(1) = Color.Red
                    GaugeColors(0) = Color.Lime
            End Select
        End If

        ' Alarm spinners are disabled for limits the Globals helpers report as primary.
        If Globals.HighLimitPrimary(CType(g.data_idx, Globals.EngArg)) Then
            HighAlarm.Enabled = False
        Else
            HighAlarm.Enabled = True
        End If

        If Globals.LowLimitPrimary(CType(g.data_idx, Globals.EngArg)) Then
            LowAlarm.Enabled = False
        Else
            LowAlarm.Enabled = True
        End If
    End Sub
    Private Sub AddLowLimit()

    End Sub
    Private Sub AddHighLimit()

    End Sub
	''' <summary>
	''' Opens the detail editor for the double-clicked overview gauge. The method first grows the
	''' real gauge so required alarm bands exist. It then sets the unit panels, spinner steps and
	''' ranges, and copies bands, tics and pointer into the preview Gauge. Band starts above the
	''' range maximum are clamped on the overview gauge itself.
	''' </summary>
	Private Sub Gauge_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gauge0.DblClick, Gauge1.DblClick, Gauge2.DblClick, Gauge3.DblClick, Gauge4.DblClick, Gauge5.DblClick, Gauge6.DblClick, Gauge7.DblClick, Gauge8.DblClick, EGTScale.DblClick, CHTScale.DblClick, TG00.DblClick, TG11.DblClick, TG01.DblClick, TG02.DblClick, TG03.DblClick, TG04.DblClick, TG05.DblClick, TG06.DblClick, TG07.DblClick, TG08.DblClick, TG09.DblClick, TG10.DblClick
        Dim ctl As AxLGAUGELib.AxLGauge
		Dim i As Integer
        Dim max As Double
		Dim c As System.Drawing.Color
		Dim d As DisplayCfgData
		Dim SaveStart As Double
        Dim SaveStop As Double
		Dim AlarmData As LimitData
        Dim HighLimit As Boolean
        Dim LowLimit As Boolean
        Dim step_size As Double
        Dim DecPlaces As Integer
        Dim LimitIdx
		
		Try
			ctl = CType(sender, AxLGAUGELib.AxLGauge)
			'UPGRADE_WARNING: Couldn't resolve default property of object sender.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			d = Globals.EDM.GetGauge(CByte(ctl.Tag And 31)).DispCfg
			HighLimit = HighLimitRequired(d.data_idx)
			LowLimit = LowLimitRequired(d.data_idx)
            step_size = GetLimitStep(d.limit_idx)
			' Decimal places come from the DP_BIT part of dp_loc and are applied to every spinner
			' below.
			DecPlaces = d.dp_loc And DP_Flags.DP_BIT
			'UPGRADE_WARNING: Couldn't resolve default property of object LimitIdx. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            LimitIdx = d.limit_idx
            ' One band, plus one for each required limit, so both limits need at least 3.
            BandCnt.Minimum = 1
            If HighLimit Then BandCnt.Minimum = BandCnt.Minimum + 1
            If LowLimit Then BandCnt.Minimum = BandCnt.Minimum + 1
            ' Grow the gauge until it has BandCnt.Minimum bands or a pass adds none. Each pass adds
            ' a red band at the top for a required high limit and at the bottom for a required low
            ' limit, unless that end band is already red.
            While BandCnt.Minimum > ctl.Bands
                ' The band count before the pass lets the loop stop when both end bands are
                ' already red. Without it, a single red band with both limits required would loop
                ' forever.
                Dim BandsBefore As Integer = ctl.Bands
                If HighLimit Then
                    ctl.BandID = ctl.Bands - 1
                    c = ctl.BandColor()
                    If Not c.Equals(Color.Red) Then
                        max = ctl.BandStop()
                        'need to add a band here, moving everything up one 
                        'and adding a new band on the end
                        ctl.Bands = ctl.Bands + 1
                        ctl.BandID = ctl.Bands - 1
                        ctl.BandStart = max
                        ctl.BandStop = max
                        ctl.BandColor = Color.Red
                    End If
                End If
                If LowLimit Then
                    ctl.BandID = 0
                    c = ctl.BandColor()
                    If Not c.Equals(Color.Red) Then
                        ' Bands are shifted up from the top down so that none is overwritten
                        ' before it is copied.
                        ctl.Bands = ctl.Bands + 1
                        For i = ctl.Bands - 2 To 0 Step -1
                            ctl.BandID = i
                            SaveStart = ctl.BandStart()
                            SaveStop = ctl.BandStop()
                            c = ctl.BandColor()
                            ctl.BandID = i + 1
                            ctl.BandStart = SaveStart
                            ctl.BandStop = SaveStop
                            ctl.BandColor = c
                        Next i
                        ctl.BandID = 0
                        ' After the shift, SaveStart still holds the original band 0 start, so the
                        ' new red band has zero width at the bottom of the scale.
                        ctl.BandStart = SaveStart
                        ctl.BandStop = SaveStart
                        ctl.BandColor = Color.Red
                    End If
                End If
                If ctl.Bands = BandsBefore Then Exit While
            End While

            ' In turbine mode the amps, battery and OAT indices are remapped to their MFD indices.
            ' That only affects the OKtoChange check below, because the unit panels are chosen
            ' only outside turbine mode.
            If Globals.TurbineMode = True Then
                Select Case LimitIdx
                    Case Globals.TURB_DATA.FUEL_FLOW_IDX
                        ' Fuel-flow steps shrink tenfold when units_idx is 0, so a step of 1
                        ' becomes 0.1.
                        step_size = step_size / IIf(Globals.EDM.Cfg.units_idx > 0, 1, 10)
                    Case Globals.TURB_DATA.AMPS1_IDX, Globals.TURB_DATA.AMPS2_IDX
                        LimitIdx = Globals.MFD_MAP_IDX.AMPS_MAP_IDX
                    Case Globals.TURB_DATA.BATT1_IDX, Globals.TURB_DATA.BATT2_IDX
                        LimitIdx = Globals.MFD_MAP_IDX.BAT_MAP_IDX
                    Case Globals.TURB_DATA.OAT_IDX
                        LimitIdx = Globals.MFD_MAP_IDX.OAT_MAP_IDX
                End Select
            ElseIf d.limit_idx = Globals.MFD_MAP_IDX.FF_MAP_IDX Then
                step_size = step_size / CDbl(IIf(Globals.EDM.Cfg.units_idx > 0, 1, 10))
            End If
            btnGaugeDefaults.Visible = True
            Unzoom.Visible = True
            ' A locked primary gauge still opens for viewing, but defaults and save are hidden.
            If Globals.EDM.Cfg.IsPrimary AndAlso Not OKtoChange(LimitIdx) Then
                MessageBox.Show(CANNOT_MODIFY)
                btnGaugeDefaults.Visible = False
                Unzoom.Visible = False
            End If
            ' Cleared after the Try, so it is reset even if loading throws.
            InitDetail = True
            OATPanel.Visible = False
            AmpsPanel.Visible = False
            VoltsPanel.Visible = False
            lblTITDetail.Visible = False
            If Globals.TurbineMode = False Then
                Select Case LimitIdx
                    Case Globals.MFD_MAP_IDX.AMPS_MAP_IDX
                        AmpsPanel.Visible = True
                        ' Bit value 4 of dp_loc selects charge instead of load.
                        If (d.dp_loc And 4) <> 0 Then
                            AmpsCharge.Checked = True
                        Else
                            AmpsLoad.Checked = True
                        End If
                        
                    Case Globals.MFD_MAP_IDX.OAT_MAP_IDX
                        OATPanel.Visible = True
                        If Globals.EDM.Cfg.OAT_Is_F Then
                            rbOAT_In_F.Checked = True
                        Else
                            rbOAT_In_C.Checked = True
                        End If
                    Case Globals.MFD_MAP_IDX.BAT_MAP_IDX
                        Try
                            AlarmData = Globals.EDM.Limits(d.limit_idx)
                            ' A first point of 180 selects 24 V, and 140 selects 12 V. If reading
                            ' the limits fails, neither button is set, but the panel still shows.
                            If AlarmData(0) > 160 Then '16 volts
                                rb24Volt.Checked = True
                            Else
                                rb12Volt.Checked = True
                            End If
                        Catch pEx As Exception
                            'ignore problems with alarm data
                        End Try
                        VoltsPanel.Visible = True
                    Case Globals.MFD_MAP_IDX.EGT_MAP_IDX
                        lblTITDetail.Visible = Globals.EDM.Cfg.TIT1_Enable
                    Case Globals.MFD_MAP_IDX.LTL_MAP_IDX, Globals.MFD_MAP_IDX.RTL_MAP_IDX
                        ' Tank gauges keep their fixed minimum.
                        GaugeMin.Enabled = False
                End Select
            End If
            lblUnits.Text = ctl.Text
            Band1.Increment = step_size
            Band2.Increment = step_size
            Band3.Increment = step_size
            Band4.Increment = step_size
            Band5.Increment = step_size
            Band1.DecPlaces = DecPlaces
            Band2.DecPlaces = DecPlaces
            Band3.DecPlaces = DecPlaces
            Band4.DecPlaces = DecPlaces
            Band5.DecPlaces = DecPlaces
            EnableNavigation(False)
            GaugeDetail.BringToFront()
            GaugeDetail.Visible = True
            ' The preview takes the overview gauge's Tag and LastCtlUsed keeps the control, which
            ' is how Unzoom_Click finds the slot to save.
            Gauge.Tag = ctl.Tag
            Gauge.Caption = ctl.Caption
            LastCtlUsed = ctl
            Gauge.Bands = ctl.Bands
            ' Normally equal to Bands after the growth loop. It is larger only when the loop
            ' stopped early.
            BandCnt.Value = IIf(BandCnt.Minimum > Gauge.Bands, BandCnt.Minimum, Gauge.Bands)
            For i = 0 To ctl.Bands - 1
                ctl.BandID = i
                'UPGRADE_WARNING: Couldn't resolve default property of object Bands(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Bands(i) = ctl.BandStart
                'UPGRADE_WARNING: Couldn't resolve default property of object GaugeColors(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                GaugeColors(i) = ctl.BandColor
            Next
            lblHighAlarm.Visible = HighLimit
            HighAlarm.Visible = HighLimit
            HighAlarm.Increment = step_size
            HighAlarm.DecimalPlaces = DecPlaces
            lblLowAlarm.Visible = LowLimit
            LowAlarm.Visible = LowLimit
            LowAlarm.Increment = step_size
            LowAlarm.DecimalPlaces = DecPlaces
            ' Runs after GaugeColors and BandCnt.Value are loaded, since it switches on the band
            ' count and overrides the loaded colours.
            LockAlarmColors(d, HighLimit, LowLimit)
            ' Min and max spinners, and every band spinner, share one allowed range, so any of
            ' them can span the whole scale.
            GaugeMax.Maximum = MaximumValue(CType(d.limit_idx, Globals.MFD_MAP_IDX))
            GaugeMin.Minimum = MinimumValue(CType(d.limit_idx, Globals.MFD_MAP_IDX))
            GaugeMax.Minimum = GaugeMin.Minimum
            GaugeMin.Maximum = GaugeMax.Maximum
            GaugeMin.DecimalPlaces = DecPlaces
            GaugeMax.DecimalPlaces = DecPlaces
            Band1.Minimum = GaugeMin.Minimum
            Band1.Maximum = GaugeMax.Maximum
            Band2.Minimum = GaugeMin.Minimum
            Band2.Maximum = GaugeMax.Maximum
            Band3.Minimum = GaugeMin.Minimum
            Band3.Maximum = GaugeMax.Maximum
            Band4.Minimum = GaugeMin.Minimum
            Band4.Maximum = GaugeMax.Maximum
            Band5.Minimum = GaugeMin.Minimum
            Band5.Maximum = GaugeMax.Maximum

            Gauge.ScaleMax = ctl.ScaleMax
            Gauge.ScaleMin = ctl.ScaleMin
            GaugeMax.Increment = step_size
            GaugeMax.DecimalPlaces = DecPlaces
            GaugeMax.Value = ctl.ScaleMax

            GaugeMin.Increment = step_size
            GaugeMin.DecimalPlaces = DecPlaces
            GaugeMin.Value = ctl.ScaleMin
            ctl.BandID = 0
            Band1.ColorValue = GaugeColors(0)
            Band1.Value = ctl.BandStart

            ' LowAlarm ends at the start of band 1 and HighAlarm at the start of the topmost band.
            ' Starts 0, 50 and 80 give a low alarm of 50 and a high alarm of 80.
            If ctl.Bands > 1 Then
                ctl.BandID = 1
                Band2.ColorValue = GaugeColors(1)
                If ctl.BandStart > CType(GaugeMax.Maximum, Double) Then
                    ctl.BandStart = GaugeMax.Maximum
                End If
                Band2.Value = ctl.BandStart
                HighAlarm.Value = CDec(ctl.BandStart)
                LowAlarm.Value = CDec(ctl.BandStart)
            End If
            If ctl.Bands > 2 Then
                ctl.BandID = 2
                Band3.ColorValue = GaugeColors(2)
                If ctl.BandStart > CType(GaugeMax.Maximum, Double) Then
                    ctl.BandStart = GaugeMax.Maximum
                End If
                Band3.Value = ctl.BandStart
                HighAlarm.Value = CDec(ctl.BandStart)
            End If
            If ctl.Bands > 3 Then
                ctl.BandID = 3
                Band4.ColorValue = GaugeColors(3)
                If ctl.BandStart > CType(GaugeMax.Maximum, Double) Then
                    ctl.BandStart = GaugeMax.Maximum
                End If
                Band4.Value = ctl.BandStart
                HighAlarm.Value = CDec(ctl.BandStart)
            End If
            If ctl.Bands > 4 Then
                ctl.BandID = 4
                Band5.ColorValue = GaugeColors(4)
                If ctl.BandStart > CType(GaugeMax.Maximum, Double) Then
                    ctl.BandStart = GaugeMax.Maximum
                End If
                Band5.Value = ctl.BandStart
                HighAlarm.Value = CDec(ctl.BandStart)
            End If
            ' Copies the possibly clamped real bands into the preview dial.
            For i = 0 To ctl.Bands - 1
                Gauge.BandID = i
                ctl.BandID = i
                Gauge.BandStart = ctl.BandStart() 'actual gauge
                Gauge.BandStop = ctl.BandStop()
                Gauge.BandColor = ctl.BandColor()
            Next i
            ' Band1 shows the scale minimum rather than band 0's start.
            Band1.Value = ctl.ScaleMin

            ' Only pointer 0's value is copied.
            ctl.PointerID = 0
            Gauge.PointerID = 0
            Gauge.PointerValue = ctl.PointerValue
            Gauge.Tics = ctl.Tics
            Gauge.Pointers = ctl.Pointers
            For i = 0 To ctl.Tics - 1
                Gauge.TicScaleID = i
                ctl.TicScaleID = i
                Gauge.TicStart = ctl.TicStart
                Gauge.TicStop = ctl.TicStop
                Gauge.TicDelta = ctl.TicDelta
                Gauge.TicInner = ctl.TicInner
                Gauge.TicOuter = ctl.TicOuter
                Gauge.TicLabelPosition = ctl.TicLabelPosition
            Next
            ' A second pass adds the inner and outer radii of each band to the preview.
            For i = 0 To ctl.Bands - 1
                Gauge.BandID = i
                ctl.BandID = i
                Gauge.BandStart = ctl.BandStart
                Gauge.BandStop = ctl.BandStop
                Gauge.BandInner = ctl.BandInner
                Gauge.BandOuter = ctl.BandOuter
            Next
            GaugeChanged = False
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
        InitDetail = False
        ' Runs after InitDetail is cleared.
        SetBands(Me.Gauge)

	End Sub

	''' <summary>
	''' Shows the gauge and its value only when GaugeVisible allows it, and otherwise shows the
	''' placeholder panel. Plbl appears when the slot isn't changeable. A Nothing configuration
	''' shows only the panel, and any exception is swallowed.
	''' </summary>
	Private Sub HideNoGauge(ByRef g As DisplayCfgData, ByRef Plbl As System.Windows.Forms.Label, ByRef Value As System.Windows.Forms.Label, ByRef Ctl As AxLGAUGELib.AxLGauge, ByRef Pnl As System.Windows.Forms.Panel)
        Try
            If Not g Is Nothing Then
                Plbl.Visible = Not OKtoChange(g.limit_idx)
                Ctl.Visible = GaugeVisible(g)
                Value.Visible = Ctl.Visible 'shouldn't show a value if were not showing a gauge
                Pnl.Visible = Not Ctl.Visible
            Else
                Plbl.Visible = False
                Ctl.Visible = False
                Value.Visible = False
                Pnl.Visible = True
            End If
            If Ctl.Visible Then
                ' Front order gauge, value, label leaves the label on top.
                Ctl.BringToFront()
                Value.BringToFront()
                Plbl.BringToFront()
            Else
                Pnl.BringToFront()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
