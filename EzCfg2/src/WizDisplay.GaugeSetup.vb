Imports WizardPanel

Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

#Region " Windows Form Designer generated code "

    ''' -----------------------------------------------------------------------
    ''' <summary> 
    ''' Load the gauge instance selected by index with its parameters and
    ''' limits from the config data.
    ''' </summary>
    ''' <param name="idx"> Gauge index. </param>
    ''' <param name="g"> Gauge display configuration data. </param>
    ''' <param name="l"> Gauge limits. </param>
    ''' -----------------------------------------------------------------------
    Public Sub ConfigureGauge(ByVal idx As Integer, _
                ByVal g As DisplayCfgData, _
                ByVal l As LimitData)
        ' Indexes 0 to 8 and 32 to 43 also show the value text in their label; 12 and 13 have no
        ' label. Any other index leaves ctl as Nothing, and it is passed on as such. Exceptions
        ' are only written to the debug output.
        Dim ctl As AxLGAUGELib.AxLGauge
        Try

            Select Case idx
                Case 0
                    Value0.Text = ValueStr(g)
                    ctl = Gauge0
                Case 1
                    Value1.Text = ValueStr(g)
                    ctl = Gauge1
                Case 2
                    Value2.Text = ValueStr(g)
                    ctl = Gauge2
                Case 3
                    Value3.Text = ValueStr(g)
                    ctl = Gauge3
                Case 4
                    Value4.Text = ValueStr(g)
                    ctl = Gauge4
                Case 5
                    Value5.Text = ValueStr(g)
                    ctl = Gauge5
                Case 6
                    Value6.Text = ValueStr(g)
                    ctl = Gauge6
                Case 7
                    Value7.Text = ValueStr(g)
                    ctl = Gauge7
                Case 8
                    Value8.Text = ValueStr(g)
                    ctl = Gauge8

                Case 12
                    ctl = EGTScale
                Case 13
                    ctl = CHTScale

                Case 32
                    ctl = TG00
                    TG00Val.Text = ValueStr(g)
                Case 33
                    ctl = TG01
                    TG01Val.Text = ValueStr(g)
                Case 34
                    ctl = TG02
                    TG02Val.Text = ValueStr(g)
                Case 35
                    ctl = TG03
                    TG03Val.Text = ValueStr(g)
                Case 36
                    ctl = TG04
                    TG04Val.Text = ValueStr(g)
                Case 37
                    ctl = TG05
                    TG05Val.Text = ValueStr(g)
                Case 38
                    ctl = TG06
                    TG06Val.Text = ValueStr(g)
                Case 39
                    ctl = TG07
                    TG07Val.Text = ValueStr(g)
                Case 40
                    ctl = TG08
                    TG08Val.Text = ValueStr(g)
                Case 41
                    ctl = TG09
                    TG09Val.Text = ValueStr(g)
                Case 42
                    ctl = TG10
                    TG10Val.Text = ValueStr(g)
                Case 43
                    ctl = TG11
                    TG11Val.Text = ValueStr(g)
            End Select

            ' configure the gauge internals
            ConfigureGauge(ctl, g, l)
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Values shown with one decimal (dp_loc bit 0) are stored in tenths.
    ''' </summary>
    Private Shared Function StoredPerShown(ByVal g As DisplayCfgData) As Integer
        Return IIf((g.dp_loc And DP_Flags.DP_BIT) <> 0, 10, 1)
    End Function

    ''' <summary>
    ''' Loads a linear gauge from its display configuration and limits: caption and units, the
    ''' scale from the first to the last point, band i from point i in colour i. A label now on
    ''' display leaves the selection list. Nothing (a slot without a gauge) is skipped.
    ''' </summary>
    Public Sub ConfigureGauge(ByVal ctl As AxLGAUGELib.AxLGauge, _
                ByVal g As DisplayCfgData, _
                ByVal l As LimitData)
        Dim scale As Integer = StoredPerShown(g)
        Dim lbl As String = g.label

        If ctl Is Nothing Then Exit Sub
        If lbl Is Nothing OrElse lbl.Trim.Length < 2 Then lbl = GetLabel(g.limit_idx)
        ctl.Caption = lbl
        ctl.Text = GetUnits(g.data_idx)
        ctl.Bands = l.RangeCnt - 1
        ctl.ScaleMin = l(0) / scale
        ctl.ScaleMax = l(l.RangeCnt - 1) / scale
        For i As Integer = 0 To l.RangeCnt - 2
            Bands(i) = l(i) / scale
            GaugeColors(i) = ColorLookup(g.colors(i))
        Next
        SetBands(ctl)
        RemoveGaugeFromList(lbl)
    End Sub

    ''' <summary>
    ''' Loads a round gauge the same way: ring i from point i to point i+1 in colour i, the needle
    ''' parked mid-scale. Returns the divisor from stored to shown values.
    ''' </summary>
    Private Function ConfigureAGauge(ByVal ctl As AxAGAUGELib.AxAGauge, _
                ByVal g As DisplayCfgData, _
                ByVal l As LimitData) As Integer
        Dim scale As Integer = StoredPerShown(g)

        ctl.ScaleMinValue = l(0) / scale
        ctl.ScaleMaxValue = l(l.RangeCnt - 1) / scale
        ctl.Annulars = l.RangeCnt - 1
        For i As Integer = 0 To l.RangeCnt - 2
            ctl.AnnularID = i
            ctl.AnnularStartValue = l(i) / scale
            ctl.AnnularStopValue = l(i + 1) / scale
            ctl.AnnularColor = ColorLookup(g.colors(i))
            ctl.AnnularInnerRadius = 0.9
            ctl.AnnularOuterRadius = 1
        Next
        ctl.NeedleID = 0
        ctl.NeedleValue = ctl.ScaleMinValue + (ctl.ScaleMaxValue - ctl.ScaleMinValue) / 2
        Return scale
    End Function

    ''' <summary>
    ''' Loads the RPM dial and its high alarm, which the RPM editor keeps as its top band.
    ''' </summary>
    Private Sub ConfigureRPMGauge(ByVal g As DisplayCfgData, ByVal l As LimitData)
        Dim scale As Integer = ConfigureAGauge(RPM, g, l)
        RPMHiAlarm.Value = l(l.RangeCnt - 2) / scale
    End Sub

    ''' <summary>
    ''' Loads the MAP dial and its alarms. The maximum goes first, so the high alarm is not clamped
    ''' to the previous one.
    ''' </summary>
    Private Sub ConfigureMAPGauge(ByVal g As DisplayCfgData, ByVal l As LimitData)
        Dim scale As Integer = ConfigureAGauge(MAP, g, l)
        MapMax.Value = l(l.RangeCnt - 1) / scale
        MapHiAlarm.Value = l(l.RangeCnt - 2) / scale
        MapLoAlarm.Value = l(1) / scale
    End Sub

    ''' <summary>
    ''' Set gauge scales to smooth values if the mode allows smoothing 
    ''' </summary>
    ''' <param name="ctl"> gauge whose body is to be revised. </param>
    ''' <param name="g"> Gauge configuration data. </param>
    ''' <remarks> This is only allowed in certain situations. </remarks>
    Private Sub SmoothScale(ByRef ctl As AxLGAUGELib.AxLGauge, _
                ByRef g As DisplayCfgData)
        ' New limits are chosen only for gauges whose Tag is below 12. The data_idx codes differ
        ' between turbine and piston mode, so each branch lists its own exclusions and its own BAT
        ' and OAT cases.
        Dim range As Double = ctl.ScaleMax - ctl.ScaleMin
        Dim tics As Integer
        Dim ticsep As Double

        If (TurbineMode()) Then
            ' the move fuel gauge should have two discrete scale value
            ' in TMM this corresponds to P1Lb and P2Lb.
            If ((ctl.Tag < 12) And _
                      (g.data_idx <> 6) And _
                      (g.data_idx <> 7)) Then
                Select Case (g.data_idx)
                    Case 20, 21
                        tics = ScaleUtils.ChooseStepSize(ctl.ScaleMax, ctl.ScaleMin, ScaleUtils.GAUGE_TYPE.BAT)
                        ScaleUtils.create_integral_limits(ctl.ScaleMax, ctl.ScaleMin, g.label, tics, ScaleUtils.GAUGE_TYPE.BAT)
                    Case 11
                        tics = ScaleUtils.ChooseStepSize(ctl.ScaleMax, ctl.ScaleMin, ScaleUtils.GAUGE_TYPE.OAT)
                        ScaleUtils.create_integral_limits(ctl.ScaleMax, ctl.ScaleMin, g.label, tics, ScaleUtils.GAUGE_TYPE.OAT)
                    Case Else
                        tics = ScaleUtils.ChooseStepSize(ctl.ScaleMax, ctl.ScaleMin, ScaleUtils.GAUGE_TYPE.OTHER)
                        ScaleUtils.create_integral_limits(ctl.ScaleMax, ctl.ScaleMin, g.label, tics, ScaleUtils.GAUGE_TYPE.OTHER)
                End Select
            End If
        Else
            If ((ctl.Tag < 12) And _
                      (g.data_idx <> 22) And _
                      (g.data_idx <> 23)) Then
                Select Case g.data_idx
                    Case 1
                        tics = ScaleUtils.ChooseStepSize(ctl.ScaleMax, ctl.ScaleMin, ScaleUtils.GAUGE_TYPE.BAT)
                        ScaleUtils.create_integral_limits(ctl.ScaleMax, ctl.ScaleMin, g.label, tics, ScaleUtils.GAUGE_TYPE.BAT)
                    Case 25
                        tics = ScaleUtils.ChooseStepSize(ctl.ScaleMax, ctl.ScaleMin, ScaleUtils.GAUGE_TYPE.OAT)
                        ScaleUtils.create_integral_limits(ctl.ScaleMax, ctl.ScaleMin, g.label, tics, ScaleUtils.GAUGE_TYPE.OAT)
                    Case Else
                        tics = ScaleUtils.ChooseStepSize(ctl.ScaleMax, ctl.ScaleMin, ScaleUtils.GAUGE_TYPE.OTHER)
                        ScaleUtils.create_integral_limits(ctl.ScaleMax, ctl.ScaleMin, g.label, tics, ScaleUtils.GAUGE_TYPE.OTHER)
                End Select
            End If
        End If

        ' Gauges that were not given new limits above keep their existing tics.
        If (tics = 0) Then
            Exit Sub
        End If
        ' Recomputed after create_integral_limits so the spacing follows the scale as it now
        ' stands. tics counts the marks including both ends: a 0 to 100 scale with 5 tics gives
        ' ticsep 25, with marks at 0, 25, 50, 75 and 100.
        range = ctl.ScaleMax - ctl.ScaleMin
        ticsep = range / (tics - 1)
        ' There are two tic sets. TicID 0 is the labelled major set at ticsep, and TicID 1 is the
        ' shorter minor set. TicID selects which set the following Tic* writes address, so the
        ' writes must keep this order.
        ctl.Tics = 2
        ctl.TicID = 0
        ctl.TicDelta = ticsep
        ctl.TicInner = 0.75
        ctl.TicOuter = 0.55
        ctl.TicLabelOn = True
        ctl.TicLabelPosition = 0.41
        ctl.TicID = 1
        ctl.TicInner = 0.75
        ctl.TicOuter = 0.6
        ' Select Case on a Double matches only exact values. A ticsep of 25 gives a minor step of
        ' 5, 20 gives 5, 10 gives 5, 100 gives 50 and 5 gives 1. An uneven step falls to Case
        ' Else: a 0 to 100 scale with 4 tics gives ticsep 33.33 and a minor step of 16.67.
        Select Case ticsep
            Case 100.0        ' I actually want .25 multiple
                ctl.TicDelta = ticsep / 2.0
            Case 25
                ctl.TicDelta = ticsep / 5.0
            Case 20
                ctl.TicDelta = ticsep / 4.0
            Case 10
                ctl.TicDelta = ticsep / 2.0
            Case 5
                ctl.TicDelta = ticsep / 5.0
            Case Else
                ctl.TicDelta = ticsep / 2.0
        End Select
    End Sub

#End Region

    ''' -----------------------------------------------------------------------
    ''' <summary>
    ''' Amps Charge/Load arrivals from the primary/secondary gauge dialog.
    ''' </summary>
    ''' <param name="sender">   Event source. </param>
    ''' <param name="e">    Event arguments. </param>
    ''' -----------------------------------------------------------------------
    Private Sub AmpsLoad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmpsLoad.CheckedChanged, AmpsCharge.CheckedChanged
        ' Both buttons share this handler, and switching between them raises it once for each
        ' button. Both calls can find the newly picked button checked, so the default load may run
        ' twice per click.
        Dim DispCfg As DisplayCfgData
        If InitDetail Then Exit Sub
        Try

            DispCfg = EDM.GetGauge(LastCtlUsed.Tag).DispCfg
            If AmpsLoad.Checked Then
                DispCfg.dp_loc = 24
                btnGaugeDefaults_Click(sender, e)
            End If
            If AmpsCharge.Checked Then
                DispCfg.dp_loc = 20
                btnGaugeDefaults_Click(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' -----------------------------------------------------------------------
    ''' <summary>
    ''' handles the "Load Default Values" button for all Primary and 
    ''' Secondary individual gauge and detail dialogs. 
    ''' Actually this does more than just put the scale defaults down.
    ''' it will restore all the default limits.
    ''' </summary>
    ''' <param name="sender">   Source of Event. </param>
    ''' <param name="e">    EventArgs arriving from callback. </param>
    ''' <remarks>
    ''' if a limk set cannot be completely supported, like the Voltage values
    ''' for SS Fixed wing, then it forces non-conforming values to the
    ''' closest defaults.
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Private Sub btnGaugeDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGaugeDefaults.Click
        Dim scale As Integer
        Dim L As LimitData
        Dim maxval, minval As Double
        Dim gg As Gauge

        scale = 1
        Try
            ' ----------------------------------------------------------
            ' People who modify the display config data or global alarm
            ' values with the returned values cannot modify the data
            ' on this application instance.
            ' ----------------------------------------------------------
            gg = EDM.GetGauge(LastCtlUsed.Tag)
            ' Gauges whose Tag is below EGTSCALE are refused when CanModifyPrimary is False.
            If ((Not CanModifyPrimary) And (LastCtlUsed.Tag < ENGINE_DISPLAY_IDX.EGTSCALE)) Then
                MessageBox.Show(CANNOT_MODIFY)
                Exit Sub
            End If
            ' In piston mode the voltage gauge takes the 12 V or 24 V preset from the radio
            ' buttons instead of the stored defaults. It then previews and returns before
            ' LoadGaugeDefaults runs.
            If ((Not TurbineMode) AndAlso (gg.DispCfg.data_idx = EngArg.Batt)) Then
                Voltage_CheckedChanged(sender, e)
                btnPreview_Click(sender, e)
                Exit Sub
            End If

            ' ------------------------------------
            ' Get the defaults and update gauge.
            ' ------------------------------------
            EDM.LoadGaugeDefaults(gg.DispCfg.limit_idx)
            ' Read again after loading so that dp_loc and limit_idx reflect the defaults just
            ' loaded.
            gg = EDM.GetGauge(LastCtlUsed.Tag)
            ' Bit 0 of dp_loc marks values held at ten times their display. With it set, a stored
            ' alarm of 145 shows as 14.5. Voltage_CheckedChanged sets dp_loc to 1, which sets this
            ' bit; the values 20, 24 and 128 used elsewhere on this page leave it clear.
            If ((gg.DispCfg.dp_loc And DP_Flags.DP_BIT) <> 0) Then
                scale = 10
            End If
            L = EDM.Limits(gg.DispCfg.limit_idx)

            ' I just wiped them, but this call will restore everything.
            If (L.RangeCnt < 2) Then
                EDM.LoadGaugeDefaults(gg.DispCfg.limit_idx)
                L = EDM.Limits(gg.DispCfg.limit_idx)
            End If

            ' bounds the controls containing values
            maxval = MaximumValue(gg.DispCfg.limit_idx)
            minval = MinimumValue(gg.DispCfg.limit_idx)
            ' The bounds go in before any Value is written, because NumericUpDown throws when
            ' Value falls outside Minimum to Maximum.
            Me.GaugeMax.Maximum = maxval
            Me.GaugeMax.Minimum = minval
            Me.GaugeMin.Maximum = maxval
            Me.GaugeMin.Minimum = minval
            Me.Band1.Maximum = maxval
            Me.Band1.Minimum = minval
            Me.Band2.Maximum = maxval
            Me.Band2.Minimum = minval
            Me.Band3.Maximum = maxval
            Me.Band3.Minimum = minval
            Me.Band4.Maximum = maxval
            Me.Band4.Minimum = minval
            Me.Band5.Maximum = maxval
            Me.Band5.Minimum = minval

            ' load limits into the gauge
            Me.ConfigureGauge(Gauge, gg.DispCfg, L)

            ' InitDetail stays True while the detail controls are filled from the gauge. It is
            ' cleared at the end even after an exception, and the early Exit Sub paths leave
            ' before it is ever set.
            Me.InitDetail = True
            ' Bands run low to high. The start of band 0 is the gauge minimum and the stop of the
            ' last band is the gauge maximum. BandID selects which band the following Band* reads
            ' address, so each read must come after its BandID write.
            Me.BandCnt.Value = CType(Gauge.Bands, Int32)
            Gauge.BandID = Gauge.Bands - 1
            Me.GaugeMax.Value = CType(Gauge.BandStop, Decimal)
            Gauge.BandID = 0
            Me.GaugeMin.Value = CType(Gauge.BandStart, Decimal)
            Me.HighAlarm.Value = L(L.RangeCnt - 2) / scale
            Me.LowAlarm.Value = L(1) / scale
            Me.Band1.ColorValue = Gauge.BandColor
            Me.Band1.Value = Gauge.BandStart
            ' Only the first BandCnt band controls are refreshed; the higher ones keep their
            ' previous contents.
            If (Me.BandCnt.Value > 1) Then
                Gauge.BandID = 1
                Me.Band2.ColorValue = Gauge.BandColor
                Me.Band2.Value = Gauge.BandStart
                If (Me.BandCnt.Value > 2) Then
                    Gauge.BandID = 2
                    Me.Band3.ColorValue = Gauge.BandColor
                    Me.Band3.Value = Gauge.BandStart
                    If (Me.BandCnt.Value > 3) Then
                        Gauge.BandID = 3
                        Me.Band4.ColorValue = Gauge.BandColor
                        Me.Band4.Value = Gauge.BandStart
                        If (Me.BandCnt.Value > 4) Then
                            Gauge.BandID = 4
                            Me.Band5.ColorValue = Gauge.BandColor
                            Me.Band5.Value = Gauge.BandStart
                        End If
                    End If
                End If
            End If

            ' In either mode, loading the OAT gauge's defaults ends with OAT_Is_F set to True.
            If (TurbineMode) Then
                ' ---------------------------
                ' set the OAT data to the mode defaults
                ' This will override any user setting on the individual gauge dialog
                ' ---------------------------
                If gg.DispCfg.limit_idx = TURB_DATA.OAT_IDX Then
                    EDM.Cfg.OAT_Is_F = True
                End If
            ElseIf gg.DispCfg.limit_idx = MFD_MAP_IDX.OAT_MAP_IDX _
                        Then
                '-------------------------------------------
                ' set the OAT data to the mode defaults
                ' This will override any user setting on the individual gauge dialog
                ' For secondary, it CAN ONLY BE DEGREES F
                '-------------------------------------------
                EDM.Cfg.OAT_Is_F = True
            End If
            DbgOut(gg.Label & " gauge defaults loaded" & crlf & _
                        "---------------------" & crlf & _
                        gg.ToString())
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
        InitDetail = False
    End Sub

    ''' -----------------------------------------------------------------------
    ''' <summary>
    ''' Event arrives from the primary/secondary OAT gauge dialog only. 
    '''
    ''' </summary>
    ''' <param name="sender">  Event source. </param>
    ''' <param name="e">  Event arguments. </param>
    ''' <remarks> It's a disgrace to call this outside of primary/secondary. </remarks>
    ''' -----------------------------------------------------------------------
    Private Sub rbOAT_In_C_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOAT_In_C.CheckedChanged
        ' Only rbOAT_In_C is wired to this handler. The pair still raises CheckedChanged on it
        ' both when it gains the check and when it loses the check to rbOAT_In_F. So picking F
        ' arrives here too and takes the F branch below.
        Dim DispCfg As DisplayCfgData
        If InitDetail Then Exit Sub
        Try

            DispCfg = EDM.GetGauge(LastCtlUsed.Tag).DispCfg
            If (Me.rbOAT_In_C.Checked) Then
                EDM.Cfg.OAT_Is_F = False
                ' The Celsius preset is a -50 to 50 scale with three lime bands starting at -50,
                ' -5 and 0. Each value must lie within the bounds last set by
                ' btnGaugeDefaults_Click. NumericUpDown throws on an out-of-range value, the catch
                ' swallows it, and the presets after it are not written.
                GaugeMax.Value = 50
                GaugeMin.Value = -50
                BandCnt.Value = 3
                Band1.ColorValue = Color.Lime
                Band2.ColorValue = Color.Lime
                Band3.ColorValue = Color.Lime
                Band1.Value = -50
                Band2.Value = -5
                Band3.Value = 0
                DispCfg.dp_loc = 128
            End If
            If (Me.rbOAT_In_F.Checked) Then
                EDM.Cfg.OAT_Is_F = True
                DispCfg.dp_loc = 128
                ' Fahrenheit is not preset here; the full default load supplies its scale and
                ' bands.
                btnGaugeDefaults_Click(sender, e)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' -----------------------------------------------------------------------
    ''' <summary>
    ''' pops the default band colors into the operational band list. 
    ''' Used ONLY for Batt V
    ''' </summary>
    ''' <param name="sender"> Ignored </param>
    ''' <param name="e"> Ignored </param>
    ''' <remarks> This is handled in OK button if the band info has changed. </remarks>
    ''' -----------------------------------------------------------------------
    Private Sub Voltage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb12Volt.CheckedChanged, rb24Volt.CheckedChanged
        Dim DispCfg As DisplayCfgData
        If InitDetail Then Exit Sub
        Try

            ' Both radio buttons share this handler, and btnGaugeDefaults_Click also calls it
            ' directly. When neither button is checked, only the band count, colours and dp_loc
            ' are set.
            DispCfg = EDM.GetGauge(LastCtlUsed.Tag).DispCfg
            BandCnt.Value = 4
            Band1.ColorValue = Color.Red
            Band2.ColorValue = Color.Yellow
            Band3.ColorValue = Color.Lime
            Band4.ColorValue = Color.Red
            DispCfg.dp_loc = 1
            If (Me.rb12Volt.Checked) Then
                ' The 12 V preset uses a scale and alarms from 12 to 15, with bands red from 12,
                ' yellow from 12, lime from 13 and red from 15. The 24 V preset doubles each
                ' figure.
                GaugeMax.Value = 15
                GaugeMin.Value = 12
                HighAlarm.Value = 15
                LowAlarm.Value = 12
                Band1.Value = 12
                Band2.Value = 12
                Band3.Value = 13
                Band4.Value = 15
            End If
            If (Me.rb24Volt.Checked) Then
                GaugeMax.Value = 30
                GaugeMin.Value = 24
                HighAlarm.Value = 30
                LowAlarm.Value = 24
                Band1.Value = 24
                Band2.Value = 24
                Band3.Value = 26
                Band4.Value = 30
            End If
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------
    ''' <summary>Handles main dialog RPM gauge double click. </summary>
    ''' <param name="sender">  Source of the event. </param>
    ''' <param name="e">  Event arguments. </param>
    ''' <remarks> SHOW BANDS HAS BEEN DESELECTED. </remarks>
    ''' -----------------------------------------------------------------------
    Private Sub RPM_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPM.DblClick
        Dim i As Integer
        Try

            ' When a primary configuration refuses change 19, the zoom panel still opens, but with
            ' its default and unzoom buttons hidden.
            Me.btnDefaultRPM.Visible = True
            Me.RPMUnzoom.Visible = True
            If (EDM.Cfg.IsPrimary) Then
                If (Not OKtoChange(19)) Then
                    MessageBox.Show(CANNOT_MODIFY)
                    Me.btnDefaultRPM.Visible = False
                    Me.RPMUnzoom.Visible = False
                End If
            End If
            Me.RPMZoom.BringToFront()
            ' Navigation stays disabled while the zoom panel is in front.
            EnableNavigation(False)

            Me.RPMGauge.ScaleID = 0
            Me.RPMGauge.ScaleMaxValue = RPM.ScaleMaxValue
            Me.RPMGauge.ScaleMinValue = RPM.ScaleMinValue
            ' Band 1 first gets the scale minimum, and it keeps that value if reading annular 0
            ' further down fails.
            Me.RPMBand1.Value = RPM.ScaleMinValue
            Me.RPMGauge.Annulars = RPM.Annulars
            Me.RPMBandCnt.Value = RPM.Annulars
            ' AnnularID selects which annular the Annular* properties address on each gauge, so
            ' every read and write follows its ID write. Radii 0.9 to 1 draw the copied bands as a
            ' thin outer ring. GaugeColors must hold at least Annulars entries.
            For i = 0 To RPM.Annulars - 1
                RPM.AnnularID = i
                GaugeColors(i) = RPM.AnnularColor
                Me.RPMGauge.AnnularID = i
                Me.RPMGauge.AnnularStartValue = Me.RPM.AnnularStartValue
                Me.RPMGauge.AnnularStopValue = Me.RPM.AnnularStopValue
                Me.RPMGauge.AnnularColor = GaugeColors(i)
                Me.RPMGauge.AnnularInnerRadius = 0.9
                Me.RPMGauge.AnnularOuterRadius = 1
            Next
            ' Each band control is filled inside its own Try, so a value that one control rejects
            ' does not stop the others. The bands are filled from the highest down.
            If (RPM.Annulars > 4) Then
                RPM.AnnularID = 4
                Try
                    Me.RPMBand5.ColorValue = GaugeColors(4)
                    Me.RPMBand5.Value = RPM.AnnularStartValue
                Catch ex As System.Exception
                    If (RPM.AnnularStartValue > Me.RPMBand5.Maximum) Then
                        Me.RPMBand5.Value = Me.RPMBand5.Maximum
                    End If
                    If (RPM.AnnularStartValue < Me.RPMBand5.Minimum) Then
                        Me.RPMBand5.Value = Me.RPMBand5.Minimum
                    End If
                End Try
            End If
            If (RPM.Annulars > 3) Then
                RPM.AnnularID = 3
                Try
                    Me.RPMBand4.ColorValue = GaugeColors(3)
                    Me.RPMBand4.Value = RPM.AnnularStartValue
                Catch ex As System.Exception
                    If (RPM.AnnularStartValue > Me.RPMBand4.Maximum) Then
                        Me.RPMBand4.Value = Me.RPMBand4.Maximum
                    End If
                    If (RPM.AnnularStartValue < Me.RPMBand4.Minimum) Then
                        Me.RPMBand4.Value = Me.RPMBand4.Minimum
                    End If
                End Try
            End If
            If (RPM.Annulars > 2) Then
                RPM.AnnularID = 2
                Try
                    Me.RPMBand3.ColorValue = GaugeColors(2)
                    Me.RPMBand3.Value = RPM.AnnularStartValue
                Catch ex As System.Exception
                    If (RPM.AnnularStartValue > Me.RPMBand3.Maximum) Then
                        Me.RPMBand3.Value = Me.RPMBand3.Maximum
                    End If
                    If (RPM.AnnularStartValue < Me.RPMBand3.Minimum) Then
                        Me.RPMBand3.Value = Me.RPMBand3.Minimum
                    End If
                End Try
            End If
            If (RPM.Annulars > 1) Then
                RPM.AnnularID = 1
                Try
                    Me.RPMBand2.ColorValue = GaugeColors(1)
                    Me.RPMBand2.Value = RPM.AnnularStartValue
                Catch ex As System.Exception
                    If (RPM.AnnularStartValue > Me.RPMBand2.Maximum) Then
                        Me.RPMBand2.Value = Me.RPMBand2.Maximum
                    End If
                    If (RPM.AnnularStartValue < Me.RPMBand2.Minimum) Then
                        Me.RPMBand2.Value = Me.RPMBand2.Minimum
                    End If
                End Try
            End If
            Try
                Me.RPMBand1.ColorValue = GaugeColors(0)
                RPM.AnnularID = 0
                Me.RPMBand1.Value = RPM.AnnularStartValue
            Catch ex As System.Exception
                If (RPM.AnnularStartValue > Me.RPMBand1.Maximum) Then
                    Me.RPMBand1.Value = Me.RPMBand1.Maximum
                End If
                If (RPM.AnnularStartValue < Me.RPMBand1.Minimum) Then
                    Me.RPMBand1.Value = Me.RPMBand1.Minimum
                End If
            End Try

            ' The following two values are important
            Me.RPMMax.Value = RPM.ScaleMaxValue
            ' NeedleID 0 is selected on both gauges before the needle value is copied.
            RPM.NeedleID = 0
            Me.RPMGauge.NeedleID = 0
            Me.RPMGauge.NeedleValue = RPM.NeedleValue

            Me.RPMBandCnt.Value = Me.RPMGauge.Annulars
            ' The band count picks the colour-pattern radio: 2 gives RG, 3 gives RYG, 4 gives RGRG
            ' and 5 gives RYGRG. Any other count checks none and leaves the previous choice.
            Select Case Me.RPMBandCnt.Value
                Case 2
                    RPMRG.Checked = True
                Case 3
                    RPMRYG.Checked = True
                Case 4
                    RPMRGRG.Checked = True
                Case 5
                    RPMRYGRG.Checked = True
            End Select
            RefreshRPM()
            ' Cleared only after every control has been filled and RefreshRPM has run, so the
            ' zoomed gauge starts out unchanged.
            GaugeChanged = False
        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try
    End Sub
End Class
