' Edits the bands, limits and alarms of the MAP gauge on the display page, and loads gauge data
' and factory defaults into the page's gauge overview. The band controls MAPBand1 to MAPBand5, the
' MapMin, MapLoAlarm, MapHiAlarm and MapMax boxes, and the band count MapBandCnt are cross-linked
' by change handlers. These handlers keep the values in order and set GaugeChanged and
' NeedPreview. RefreshMAP then clamps everything again, redraws the MapGauge preview rings and
' clears NeedPreview. LoadGaugeData fills the gauge list for turbine or piston mode, then reads
' each slot's display config and limits, reloading defaults when needed, and configures the
' matching overview gauge.
Imports EDMComm
Imports LGAUGELib
Imports AxLGAUGELib


Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

    Enum GAUGE_COLORS
        TELVERIA_CLEAR = &HC0
        TELVERIA_GREEN = &HC1
        TELVERIA_YELLOW = &HC2
        TELVERIA_RED = &HC3
        TELVERIA_WHITE = &HC4
        TELVERIA_BLUE = &HC5
    End Enum

    ''' <summary>
    ''' Display slots of the piston overview (the Tag of each gauge), the first turbine slot as
    ''' ConfigureGauge numbers it, and the bounds of the loops over the 28 EDM.Gauges entries.
    ''' </summary>
    Enum GaugeLocs
        BAT1_X_BAT1 = 0
        BAT2_X_BAT2 = 1
        AMPS_X_AMPS = 2
        EGT1_X_EGT1 = 3
        CHT1_X_CHT1 = 4
        CHT2_X_CHT2 = 5
        CHT3_X_CHT3 = 6
        OP_X_OP = 7
        IAT_X_IAT = 8
        RPM_X_RPM = 9
        MAP_X_MAP = 10
        EGT_X_EGT = 12
        CHT4_X_CHT = 13
        ''' <summary>
        ''' In turbine mode LoadGaugeData adds this offset to each loop index, so data slot i is
        ''' configured as display slot 32 + i.
        ''' </summary>
        TIT_X_TIT1 = 32
        ''' <summary>
        ''' Lower bound of the turbine defaults loop; with CHT_X_CHT3 - 1 as the upper bound, that
        ''' loop covers the same range as the piston loop that stops at MAP_INIT.
        ''' </summary>
        TIT_X_TIT4 = 0
        MAP_INIT = EDM9xx.GaugeMax - 1
        CHT_X_CHT3 = EDM9xx.GaugeMax
    End Enum

    ''' <summary>
    ''' The data indices GaugeVisible tests, numbered as Globals.EngArg.
    ''' </summary>
    Enum IP_PARAM
        AMP1_X_AMP1 = EngArg.Amps
        VOLT1_X_VOLT1 = EngArg.Batt
        CDT_X_CRB = EngArg.CDT
        FUEL_F_X_FUEL_F = EngArg.FuelFlow
        FUEL_P_X_FUEL_P = EngArg.FuelPressure
        IAT_X_IAT = EngArg.IAT
        LVLL_X_LVLL = EngArg.LVLL
        LVLR_X_LVLR = EngArg.LVLR
        MAP_X_MAP = EngArg.MAP
        OAT_X_OAT = EngArg.OAT
        OILT_X_OILT = EngArg.OilTemp
        OILP_X_OILP = EngArg.OilPressure
        RPM_X_RPM = EngArg.RPM
    End Enum

    ''' <summary>
    ''' Overview slots from EGTSCALE up (the EGT and CHT scales) are not primary instruments.
    ''' </summary>
    Enum ENGINE_DISPLAY_IDX
        EGTSCALE = 12
    End Enum

    Private Const crlf As String = vbCrLf

    ''' <summary>
    ''' True exactly when PrimaryCfgLocked returns False.
    ''' </summary>
    Private ReadOnly Property CanModifyPrimary() As Boolean
        Get
            Return Not PrimaryCfgLocked()
        End Get
    End Property

    ''' <summary>
    ''' Clamps the MAP editor values into order, then rebuilds the MapGauge preview. MapBandCnt
    ''' decides which band is the top one, and each band becomes a ring running from its own value
    ''' up to the next band's value. The last ring runs up to MapMax. Any exception is logged rather
    ''' than thrown, so a failed refresh leaves NeedPreview set.
    ''' </summary>
    Private Sub RefreshMAP()
        Dim d As DisplayCfgData
        Dim incr As Double
        Try
            'ensure that HI is less than MAX
            If Me.MapHiAlarm.Value > Me.MapMax.Value Then Me.MapHiAlarm.Value = Me.MapMax.Value
            'don't allow the top of the top band to exceed the high alarm
            Select Case Me.MapBandCnt.Value
                Case 5
                    MAPBand5.Value = Me.MapHiAlarm.Value
                Case 4
                    Me.MAPBand4.Value = Me.MapHiAlarm.Value
                Case 3
                    Me.MAPBand3.Value = Me.MapHiAlarm.Value
                Case Else
                    Me.MAPBand2.Value = Me.MapHiAlarm.Value
            End Select
            d = Globals.GetGauge("MAP", 10)
            incr = MapGauge.ScaleMaxValue - MapGauge.ScaleMinValue
            ' MAPBand3 is only compared when it is shown; with 1 or 2 bands its value is ignored
            ' here.
            If Me.MapBandCnt.Value > 2 Then
                If MAPBand2.Value > MAPBand3.Value Then MAPBand2.Value = MAPBand3.Value
            End If
            If MAPBand1.Value > MAPBand2.Value Then MAPBand1.Value = MAPBand2.Value
            MapGauge.ScaleMinValue = MAPBand1.Value
            MapGauge.ScaleMaxValue = Me.MapMax.Value
            ' AdjustAGaugeTics may move the scale minimum, so the adjusted value is copied back
            ' into MAPBand1 to keep the first band starting at the scale's bottom.
            AdjustAGaugeTics(MapGauge, d)
            Me.MAPBand1.Value = MapGauge.ScaleMinValue
            ' Setting Annulars before the AnnularID writes below decides how many ring slots exist
            ' to be addressed.
            MapGauge.Annulars = Me.MapBandCnt.Value
            Me.MAPBand3.Visible = (Me.MapBandCnt.Value > 2)
            Me.lblMapBand3.Visible = (Me.MapBandCnt.Value > 2)
            Me.MAPBand4.Visible = (Me.MapBandCnt.Value > 3)
            Me.lblMapBand4.Visible = (Me.MapBandCnt.Value > 3)
            Me.MAPBand5.Visible = (Me.MapBandCnt.Value > 4)
            Me.lblMapBand5.Visible = (Me.MapBandCnt.Value > 4)
            ' The band just below the top is never a limit. The top band is a high limit only when
            ' the MAP gauge requires a high alarm.
            Select Case Me.MapBandCnt.Value
                Case 5
                    Me.MAPBand4.HighOrLowLimit = False
                    Me.MAPBand5.HighOrLowLimit = Globals.EDM.Gauges(MFD_MAP_IDX.MAP_MAP_IDX).HighAlarmReqd
                Case 4
                    Me.MAPBand3.HighOrLowLimit = False
                    Me.MAPBand4.HighOrLowLimit = Globals.EDM.Gauges(MFD_MAP_IDX.MAP_MAP_IDX).HighAlarmReqd
                Case 3
                    Me.MAPBand2.HighOrLowLimit = False
                    Me.MAPBand3.HighOrLowLimit = Globals.EDM.Gauges(MFD_MAP_IDX.MAP_MAP_IDX).HighAlarmReqd
                Case Else
                    Me.MAPBand2.HighOrLowLimit = Globals.EDM.Gauges(MFD_MAP_IDX.MAP_MAP_IDX).HighAlarmReqd
            End Select

            ' Each AnnularID write selects a ring, and the color, start, stop and radius writes
            ' that follow apply to it. Rings sit between 0.9 and 1 of the radius, forming an outer
            ' band.
            MapGauge.AnnularID = 0
            MapGauge.AnnularColor = MAPBand1.ColorValue
            MapGauge.AnnularStartValue = MAPBand1.Value
            MapGauge.AnnularInnerRadius = 0.9
            MapGauge.AnnularOuterRadius = 1
            ' MapMin and MapLoAlarm mirror the bottoms of bands 1 and 2, so the boxes agree with
            ' the bands after clamping.
            Me.MapMin.Value = CDec(Me.MAPBand1.Value)
            Me.MapLoAlarm.Value = CDec(Me.MAPBand2.Value)
            If Me.MapBandCnt.Value = 1 Then
                MapGauge.AnnularStopValue = Me.MapMax.Value
            Else
                ' Each ring's stop is first set to the next band's start. The nested branches go
                ' one level deeper for each extra band, and the innermost ring reached stops at
                ' MapMax.
                MapGauge.AnnularStopValue = Me.MAPBand2.Value

                MapGauge.AnnularID = 1
                MapGauge.AnnularColor = MAPBand2.ColorValue
                MapGauge.AnnularStartValue = MAPBand2.Value
                MapGauge.AnnularInnerRadius = 0.9
                MapGauge.AnnularOuterRadius = 1

                If Me.MapBandCnt.Value = 2 Then
                    MapGauge.AnnularStopValue = Me.MapMax.Value
                Else
                    MapGauge.AnnularStopValue = Me.MAPBand3.Value

                    MapGauge.AnnularID = 2
                    MapGauge.AnnularColor = MAPBand3.ColorValue
                    MapGauge.AnnularStartValue = MAPBand3.Value
                    MapGauge.AnnularStopValue = Me.MapMax.Value
                    MapGauge.AnnularInnerRadius = 0.9
                    MapGauge.AnnularOuterRadius = 1

                    If Me.MapBandCnt.Value = 3 Then
                        MapGauge.AnnularStopValue = Me.MapMax.Value
                    Else
                        MapGauge.AnnularStopValue = Me.MAPBand4.Value

                        MapGauge.AnnularID = 3
                        MapGauge.AnnularColor = MAPBand4.ColorValue
                        MapGauge.AnnularStartValue = MAPBand4.Value
                        MapGauge.AnnularStopValue = Me.MapMax.Value
                        MapGauge.AnnularInnerRadius = 0.9
                        MapGauge.AnnularOuterRadius = 1

                        If Me.MapBandCnt.Value = 4 Then
                            MapGauge.AnnularStopValue = Me.MapMax.Value
                        Else
                            MapGauge.AnnularStopValue = Me.MAPBand5.Value

                            MapGauge.AnnularID = 4
                            MapGauge.AnnularColor = MAPBand5.ColorValue
                            MapGauge.AnnularStartValue = MAPBand5.Value
                            MapGauge.AnnularStopValue = Me.MapMax.Value
                            MapGauge.AnnularInnerRadius = 0.9
                            MapGauge.AnnularOuterRadius = 1
                        End If
                    End If
                End If
            End If
            ' The scale is set again after the ring writes so it matches the final MAPBand1 and
            ' MapMax values.
            MapGauge.ScaleMinValue = MAPBand1.Value
            MapGauge.ScaleMaxValue = Me.MapMax.Value
            NeedPreview = False
        Catch ex As Exception
            DbgOut("PROGRAM ERROR: " & ex.ToString)
        End Try
    End Sub

    Private Sub MapMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MapMax.ValueChanged
        GaugeChanged = True
        NeedPreview = True
    End Sub

    Private Sub MapMax_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapMax.LostFocus
        ' Val(Text) differs from Value while a typed entry has not yet been committed; leaving the
        ' box then still marks the gauge as changed and due for a preview.
        If Val(MapMax.Text) <> MapMax.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    Private Sub MapHiAlarm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MapHiAlarm.ValueChanged
        GaugeChanged = True
        ' Enforces HiAlarm <= MapMax as the user types, not only in RefreshMAP.
        If MapHiAlarm.Value > MapMax.Value Then MapHiAlarm.Value = MapMax.Value
        NeedPreview = True
    End Sub


    Private Sub MapHiAlarm_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapHiAlarm.LostFocus
        If Val(MapHiAlarm.Text) <> MapHiAlarm.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    Private Sub MapMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MapMin.ValueChanged
        GaugeChanged = True
        NeedPreview = True
        ' Writing MAPBand1 raises MapBand1_Changed, which in turn pushes MAPBand2 up if needed.
        MAPBand1.Value = CDec(MapMin.Value)
    End Sub

    Private Sub MapMin_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapMin.LostFocus
        If Val(MapMin.Text) <> MapMin.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    Private Sub MapLoAlarm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MapLoAlarm.ValueChanged
        GaugeChanged = True
        NeedPreview = True
        ' Writing MAPBand2 raises MapBand2_Changed, which keeps MAPBand1 and MAPBand3 ordered
        ' around it once the page is initialized.
        MAPBand2.Value = CDec(MapLoAlarm.Value)
    End Sub

    Private Sub MapLoAlarm_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapLoAlarm.LostFocus
        If Val(Me.MapLoAlarm.Text) <> Me.MapLoAlarm.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    ''' <summary>
    ''' When the band count changes, the new top band is set to the high alarm. If that leaves the
    ''' band just below it higher, that band is dropped to one below the alarm. Example with 4
    ''' bands: HiAlarm 30 and Band3 35 give Band4 30 and Band3 29. Exceptions are swallowed
    ''' silently.
    ''' </summary>
    Private Sub MapBandCnt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MapBandCnt.ValueChanged
        If Not Initialized Then Exit Sub
        Dim i As Integer
        Try
            Select Case MapBandCnt.Value
                Case 5
                    MAPBand5.Value = CDec(Me.MapHiAlarm.Value)
                    If MAPBand5.Value < MAPBand4.Value Then
                        MAPBand4.Value = MapHiAlarm.Value - 1
                    End If
                Case 4
                    Me.MAPBand4.Value = CDec(Me.MapHiAlarm.Value)
                    If MAPBand4.Value < MAPBand3.Value Then
                        MAPBand3.Value = MapHiAlarm.Value - 1
                    End If
                Case 3
                    Me.MAPBand3.Value = CDec(Me.MapHiAlarm.Value)
                    If MAPBand3.Value < MAPBand2.Value Then
                        MAPBand2.Value = MapHiAlarm.Value - 1
                    End If
                Case Else
                    ' With 1 or 2 bands the user may edit Band2 only when the MAP gauge does not
                    ' require a high alarm.
                    Me.MAPBand2.Value = CDec(Me.MapHiAlarm.Value)
                    'CONFIG: 'EXTENDED' Feature
                    Me.MAPBand2.Enabled = Not Globals.EDM.Gauges(MFD_MAP_IDX.MAP_MAP_IDX).HighAlarmReqd
            End Select
            'reset each band
            For i = 0 To Me.MapGauge.Annulars - 1
                Me.MapGauge.AnnularID = i
                Me.MAP.AnnularID = i
                Me.MAP.AnnularInnerRadius = 0.9
                Me.MAP.AnnularOuterRadius = 1
            Next
            GaugeChanged = True
            RefreshMap()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps Band1 &lt;= Band2 by raising Band2. When Band1 is a limit, MapMin follows it. This
    ''' handler has no Initialized check, unlike those for the other bands.
    ''' </summary>
    Private Sub MapBand1_Changed() Handles MAPBand1.Changed
        GaugeChanged = True
        NeedPreview = True
        If MAPBand1.Value > MAPBand2.Value Then MAPBand2.Value = MAPBand1.Value
        If MAPBand1.HighOrLowLimit Then MapMin.Value = CDec(MAPBand1.Value)
    End Sub

    ''' <summary>
    ''' Raising Band2 pushes Band3 up and lowering it pulls Band1 down, so the bands stay
    ''' non-decreasing. With 2 bands, Band2 is the top band and drives MapHiAlarm. Changes made
    ''' while MapBandCnt is 1 are not flagged.
    ''' </summary>
    Private Sub MapBand2_Changed() Handles MAPBand2.Changed
        If Initialized = False Then Exit Sub
        Try
            If Me.MapBandCnt.Value > 1 Then
                If MAPBand2.Value > MAPBand3.Value Then MAPBand3.Value = MAPBand2.Value
                If MAPBand2.Value < MAPBand1.Value Then MAPBand1.Value = MAPBand2.Value
                If MapBandCnt.Value = 2 Then Me.MapHiAlarm.Value = CDec(MAPBand2.Value)
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Same rules one level up: Band3 pushes Band4 and pulls Band2, and becomes the high alarm when
    ''' it is the top band.
    ''' </summary>
    Private Sub MapBand3_Changed() Handles MAPBand3.Changed
        If Initialized = False Then Exit Sub
        Try
            If Me.MapBandCnt.Value > 2 Then
                If MAPBand3.Value > MAPBand4.Value Then MAPBand4.Value = MAPBand3.Value
                If MAPBand3.Value < MAPBand2.Value Then MAPBand2.Value = MAPBand3.Value
                If MapBandCnt.Value = 3 Then Me.MapHiAlarm.Value = CDec(MapBand3.Value)
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
        Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Band4 pushes Band5 and pulls Band3, and becomes the high alarm when there are 4 bands.
    ''' </summary>
    Private Sub MapBand4_Changed() Handles MAPBand4.Changed
        If Initialized = False Then Exit Sub
        Try
            If Me.MapBandCnt.Value > 3 Then
                If MAPBand4.Value > MAPBand5.Value Then MAPBand5.Value = MAPBand4.Value
                If MAPBand4.Value < MAPBand3.Value Then MAPBand3.Value = MAPBand4.Value
                If MapBandCnt.Value = 4 Then Me.MapHiAlarm.Value = CDec(Me.MapBand4.Value)
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
        Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' As the topmost possible band, Band5 raises MapMax rather than a higher band, so the scale
    ''' always reaches it. It also becomes the high alarm.
    ''' </summary>
    Private Sub MapBand5_Changed() Handles MAPBand5.Changed
        If Initialized = False Then Exit Sub
        Try
            If Me.MapBandCnt.Value = 5 Then
                If MAPBand5.Value > Me.MapMax.Value Then Me.MapMax.Value = CDec(Me.MAPBand5.Value)
                If MAPBand5.Value < MAPBand4.Value Then MAPBand4.Value = MAPBand5.Value
                If MapBandCnt.Value = 5 Then Me.MapHiAlarm.Value = CDec(Me.MAPBand5.Value)
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
        Exit Sub
        End Try
    End Sub

    Private Sub btnPreviewMAP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewMAP.Click
        ' The second pass starts from the band values and the scale that the first pass already
        ' clamped and wrote back, including the MAPBand1 value adjusted by AdjustAGaugeTics.
        RefreshMAP()
        RefreshMAP()
        NeedPreview = False
    End Sub

    ''' <summary>
    ''' Loads the default limits of the MAP gauge into the MAP editor, alarms included, and
    ''' previews them.
    ''' </summary>
    Private Sub btnMAPDefaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMAPDefaults.Click
        Try
            ' LoadZoomDefaults fills the five band controls, the band count and MapMax, and
            ' returns the limit values. Index 0 is the minimum, 1 is the low alarm, and the
            ' second-to-last entry is the high alarm; with 4 values, p(2) is the high alarm.
            Dim p() As Double = LoadZoomDefaults(GaugeLocs.MAP_X_MAP, New WizardPanel.LimitCtl() {MAPBand1, MAPBand2, MAPBand3, MAPBand4, MAPBand5}, MapBandCnt, MapMax)
            MapMin.Value = p(0)
            MapLoAlarm.Value = p(1)
            MapHiAlarm.Value = p(p.Length - 2)
            RefreshMAP()
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the piston display to defaults, reloads the page from them, and selects Fahrenheit
    ''' for OAT. It then refreshes the stored label of every gauge slot up to MAP_INIT and logs each
    ''' gauge. DisplayChanged marks the display config as modified.
    ''' </summary>
    Private Sub btnDefaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        Try
            Globals.EDM.LoadDfltDisplay()
            LoadGaugeData()
            Globals.EDM.Cfg.OAT_Is_F = True
            Globals.EDM.DisplayChanged = True
            Globals.DbgOut("Default Gauge Values Loaded" & vbCrLf & "===============================")
            For i As Integer = 0 To GaugeLocs.MAP_INIT
                'CONFIG: 9/12/11 bugfix - moved "Next" statement to end of this loop
                Dim g As Gauge = Globals.EDM.Gauges(i)
                Globals.EDM.Labels(i) = Globals.GetLabel(i)
                DbgOut(g.ToString)
            Next
        Catch ex As Exception
            DbgOut("btnDefaults_Click: " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Turbine counterpart of btnDefaults_Click: same reload, but OAT and EGT are set to Celsius
    ''' and FPTransducer is set to 4 before the labels are refreshed and each gauge is logged.
    ''' </summary>
    Private Sub btnTurb_Defaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTurbineDefaults.Click
        Try
            Globals.EDM.LoadDfltDisplay()
            LoadGaugeData()
            Globals.EDM.Cfg.OAT_Is_F = False
            Globals.EDM.Cfg.EGT_Is_F = False
            Globals.EDM.Cfg.FPTransducer = 4
            Globals.EDM.DisplayChanged = True
            Globals.DbgOut("Default Gauge Values Loaded" & vbCrLf & "===============================")
            For i As Integer = GaugeLocs.TIT_X_TIT4 To GaugeLocs.CHT_X_CHT3 - 1
                ' CONFIG: 9/12/11 bugfix - moved "Next" statement to end of this loop
                Dim g As Gauge = Globals.EDM.Gauges(i)
                Globals.EDM.Labels(i) = Globals.GetLabel(i)
                DbgOut(g.ToString)
            Next
        Catch ex As Exception
            DbgOut("btnTurbineDefaults_Click: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads and writes the text of the parent wizard's status bar. Both accessors convert Parent
    ''' to Wizard, so the panel must be hosted in a Wizard.
    ''' </summary>
    Private Property Status() As String
        Get
            Dim p As Wizard = Me.Parent
            Return p.StatusBar1.Text
        End Get
        Set(ByVal Value As String)
            Dim p As Wizard = Me.Parent
            p.StatusBar1.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' IndexOf returns -1 for a missing name. In turbine mode a miss is logged; in piston mode it
    ''' is ignored.
    ''' </summary>
    Private Sub RemoveGaugeFromList(ByVal name As String)
        Dim idx
        If Globals.TurbineMode Then
            idx = lbTGauges.Items.IndexOf(name)
            If idx > -1 Then
                lbTGauges.Items.RemoveAt(CInt(idx))
            Else
                DbgOut(name & " not removed")
            End If
        Else
            idx = Me.lbGauges.Items.IndexOf(name)
            If idx > -1 Then lbGauges.Items.RemoveAt(CInt(idx))
        End If

    End Sub

    ''' <summary>
    ''' First rebuilds the selectable gauge list from the turbine, twin-left, twin-right or piston
    ''' label set, then removes the names this page does not offer. The CDT and CRB entries are
    ''' removed only for engines with more than 6 cylinders. Model 950 stops after the list.
    ''' Otherwise slots 0 to 13 are loaded and configured.
    ''' </summary>
    Public Sub LoadGaugeData()
        Dim i As Integer
        Dim dispCfg As DisplayCfgData
        Dim I_Max As Integer = 13
        Dim lim As LimitData
        If Globals.TurbineMode Then
            lbTGauges.Items.Clear()
            lbTGauges.Items.AddRange(TURB_LBL)
            RemoveGaugeFromList("OAT")
            RemoveGaugeFromList("ENDURNCE")
            RemoveGaugeFromList("FUEL REM")
            RemoveGaugeFromList("FUEL REQ")
            RemoveGaugeFromList("FUEL RES")
        Else
            lbGauges.Items.Clear()
            If Globals.EDM.Cfg.TwinLeft Then
                lbGauges.Items.AddRange(LEFT_TWIN_LBL)
            ElseIf Globals.EDM.Cfg.TwinRight Then
                lbGauges.Items.AddRange(RIGHT_TWIN_LBL)
            Else
                lbGauges.Items.AddRange(PISTON_LBL)
            End If
            RemoveGaugeFromList("RPM")
            RemoveGaugeFromList("MAP")
            RemoveGaugeFromList("TIT")
            RemoveGaugeFromList("IAT")
            If Globals.EDM.Cylinders > 6 Then
                RemoveGaugeFromList("CDT")
                RemoveGaugeFromList("CRB")
            End If
        End If
        If Globals.EDM.ModelNumber = 950 Then Exit Sub
        Try
            For i = 0 To I_Max
                Try
                    dispCfg = Globals.EDM.GetGauge(i).DispCfg
                    lim = Globals.EDM.Limits(CInt(dispCfg.limit_idx))
                    ' A limit with fewer than 2 ranges is treated as unusable; its defaults are
                    ' loaded and the limit is read again.
                    If lim.RangeCnt < 2 Then
                        Globals.EDM.LoadGaugeDefaults(dispCfg.limit_idx)
                        lim = Globals.EDM.Limits(CInt(dispCfg.limit_idx))
                    End If
                Catch ex As Exception
                    DbgOut("LoadGaugeData: " & ex.ToString)
                    Status = "Error loading gauge data for gauge " & CStr(i + 1)
                    System.Threading.Thread.Sleep(1000)
                    Globals.EDM.LoadGaugeDefaults(Globals.EDM.GaugeMap(i))
                    dispCfg = Globals.EDM.GetGauge(i).DispCfg
                    lim = Globals.EDM.Limits(CInt(dispCfg.limit_idx))
                End Try
                If Globals.TurbineMode Then
                    ConfigureGauge(i + GaugeLocs.TIT_X_TIT1, dispCfg, lim)
                Else
                    Select Case i
                        Case GaugeLocs.RPM_X_RPM
                            ConfigureRPMGauge(dispCfg, lim)
                            AdjustAGaugeTics(Me.RPM, dispCfg)
                            ' Panel P9 is shown exactly when OKtoChange(19) is False; P10, P12 and
                            ' P11 below follow the same pattern with their own indices.
                            Me.P9.Visible = IIf(OKtoChange(19), False, True)
                            Me.RPM.Visible = Globals.EDM.Cfg.RPM_Enable
                        Case GaugeLocs.MAP_X_MAP
                            ConfigureMAPGauge(dispCfg, lim)
                            AdjustAGaugeTics(Me.MAP, dispCfg)
                            Me.P10.Visible = IIf(OKtoChange(14), False, True)
                            Me.MAP.Visible = Globals.EDM.Cfg.MAP_Enable
                        Case GaugeLocs.CHT4_X_CHT
                            ConfigureGauge(i, dispCfg, lim)
                            ' The redline label shows the second-to-last limit value; with
                            ' RangeCnt 5 that is lim(3).
                            Me.lblCHTRedline.Text = CStr(lim(lim.RangeCnt - 2))
                            Me.P12.Visible = IIf(OKtoChange(3), False, True)
                        Case GaugeLocs.EGT_X_EGT
                            ConfigureGauge(i, dispCfg, lim)
                            lblEGTRedline.Text = CStr(lim(lim.RangeCnt - 2))
                            lblEGTMin.Text = CStr(lim(0))
                            lblTIT.Visible = Globals.EDM.Cfg.TIT1_Enable
                            ' P11 is hidden only when both OKtoChange(6) and OKtoChange(20) are
                            ' True.
                            P11.Visible = CBool(IIf(OKtoChange(6) And OKtoChange(20), False, True))
                        ' Slot 11 has no GaugeLocs entry, so it reaches this branch and is
                        ' configured without any HideNoGauge call.
                        Case Else
                            ConfigureGauge(i, dispCfg, lim)
                            Select Case i
                                Case GaugeLocs.BAT1_X_BAT1
                                    Me.HideNoGauge(dispCfg, Me.P0, Me.Value0, Me.Gauge0, Me.NoGauge0)
                                Case GaugeLocs.BAT2_X_BAT2
                                    Me.HideNoGauge(dispCfg, Me.P1, Me.Value1, Me.Gauge1, Me.NoGauge1)
                                Case GaugeLocs.AMPS_X_AMPS
                                    Me.HideNoGauge(dispCfg, Me.P2, Me.Value2, Me.Gauge2, Me.NoGauge2)
                                Case GaugeLocs.EGT1_X_EGT1
                                    Me.HideNoGauge(dispCfg, Me.P3, Me.Value3, Me.Gauge3, Me.NoGauge3)
                                Case GaugeLocs.CHT1_X_CHT1
                                    Me.HideNoGauge(dispCfg, Me.P4, Me.Value4, Me.Gauge4, Me.NoGauge4)
                                Case GaugeLocs.CHT2_X_CHT2
                                    Me.HideNoGauge(dispCfg, Me.P5, Me.Value5, Me.Gauge5, Me.NoGauge5)
                                Case GaugeLocs.CHT3_X_CHT3
                                    Me.HideNoGauge(dispCfg, Me.P6, Me.Value6, Me.Gauge6, Me.NoGauge6)
                                Case GaugeLocs.OP_X_OP
                                    Me.HideNoGauge(dispCfg, Me.P7, Me.Value7, Me.Gauge7, Me.NoGauge7)
                                Case GaugeLocs.IAT_X_IAT
                                    Me.HideNoGauge(dispCfg, Me.P8, Me.Value8, Me.Gauge8, Me.NoGauge8)
                            End Select
                    End Select
                End If
            Next
            ' Brings the turbine or piston gauge array to the front to match the configuration.
            ' The OAT label shows the unit chosen in Cfg.
            If Globals.EDM.Cfg.Turbine_EDM Then
                Me.TurbineArray.BringToFront()
                If Globals.EDM.Cfg.OAT_Is_F Then
                    Me.lblOATGauge.Text = "OAT 0°F"
                Else : Me.lblOATGauge.Text = "OAT 0°C"
                End If
            Else
                i = Me.lbGauges.Items.IndexOf("OAT")
                ' i > -1 indicates OAT is present on current EDM port
                Me.lblOAT.Visible = (i > -1)
                Me.GaugeArray.BringToFront()
                ' The piston defaults button is offered only while the primary config is unlocked.
                If Globals.PrimaryCfgLocked Then Me.btnDefaults.Visible = False Else Me.btnDefaults.Visible = True
            End If
            Status = "Gauge data loaded"
        Catch ex As Exception
            DbgOut("LoadGaugeData: " & ex.ToString)
            Status = "Error loading gauge data page"
            System.Threading.Thread.Sleep(1000)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the enable flag from Cfg that matches the gauge's data index. CDT and CRB share one
    ''' index, so either flag makes that gauge visible. Any other index, or an exception, gives
    ''' True.
    ''' </summary>
    Private Function GaugeVisible(ByRef g As DisplayCfgData) As Boolean
        Try
            Select Case g.data_idx
                Case IP_PARAM.AMP1_X_AMP1
                    Return Globals.EDM.Cfg.Amp1_Enable
                Case IP_PARAM.VOLT1_X_VOLT1
                    Return Globals.EDM.Cfg.Bat1_Enable
                Case IP_PARAM.CDT_X_CRB
                    Return Globals.EDM.Cfg.CDT_Enable Or Globals.EDM.Cfg.CRB_Enable
                Case IP_PARAM.FUEL_F_X_FUEL_F
                    Return Globals.EDM.Cfg.FuelF_Enable
                Case IP_PARAM.FUEL_P_X_FUEL_P
                    Return Globals.EDM.Cfg.FuelP_Enable
                Case IP_PARAM.IAT_X_IAT
                    Return Globals.EDM.Cfg.IAT_Enable
                Case IP_PARAM.LVLL_X_LVLL
                    Return Globals.EDM.Cfg.LVLL_Enable
                Case IP_PARAM.LVLR_X_LVLR
                    Return Globals.EDM.Cfg.LVLR_Enable
                Case IP_PARAM.MAP_X_MAP
                    Return Globals.EDM.Cfg.MAP_Enable
                Case IP_PARAM.OAT_X_OAT
                    Return Globals.EDM.Cfg.OAT_Enable
                Case IP_PARAM.OILT_X_OILT
                    Return Globals.EDM.Cfg.OilT_Enable
                Case IP_PARAM.OILP_X_OILP
                    Return Globals.EDM.Cfg.OilP_Enable
                Case IP_PARAM.RPM_X_RPM
                    Return Globals.EDM.Cfg.RPM_Enable
            End Select
        Catch ex As Exception

        End Try
        Return True

    End Function

    Private Sub WizDisplay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The piston array starts in front; LoadGaugeData may later bring the turbine array
        ' forward instead.
        Me.GaugeArray.BringToFront()
    End Sub

    Private Sub AmpsShunt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Marks every key press it receives as handled, so no typed character reaches the control.
        e.Handled = True
    End Sub

    Private Sub Gauge_MouseDownEvent(ByVal sender As Object, ByVal e As AxLGAUGELib._DLGaugeEvents_MouseDownEvent) Handles Gauge0.MouseDownEvent, Gauge1.MouseDownEvent, Gauge2.MouseDownEvent, Gauge3.MouseDownEvent, Gauge4.MouseDownEvent, Gauge5.MouseDownEvent, Gauge6.MouseDownEvent, Gauge7.MouseDownEvent, Gauge8.MouseDownEvent
    End Sub
End Class
