' Drives the RPM gauge editor and the MAP zoom editor of the display wizard, working through
' preview gauges built from editable band limits. RefreshRPM keeps the band values in order, sets
' the preview's scale and ticks through AdjustAGaugeTics, and draws one ring per band from that
' band's value up to the next band or the scale maximum. The per-band Changed handlers keep
' neighbouring bands ordered, tie the top band to the high alarm, and set GaugeChanged and
' NeedPreview so the preview button redraws later. Defaults come from EDM limit data through
' LoadZoomDefaults. MAP_DblClick copies the MAP gauge's rings into the zoom editor, bounded by the
' allowed range. Handlers guarded by Initialized do nothing until it is set.
Imports EDMComm

Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

    ''' <summary>
    ''' Rebuilds the RPM preview from the editor controls: it orders the bands, sets scale and
    ''' ticks, writes the possibly adjusted limits back, then sets up one ring per band. Any
    ''' exception only sets Status.
    ''' </summary>
    Private Sub RefreshRPM()
        Try
            Dim dc As DisplayCfgData = EDM.GetGauge(9).DispCfg

            ' Band2 is capped at band3 only when a third band is in use, so a hidden band3 cannot
            ' drag band2 down.
            If (RPMBandCnt.Value > 2) Then
                If (RPMBand2.Value > RPMBand3.Value) Then
                    RPMBand2.Value = RPMBand3.Value
                End If
            End If

            If RPMBand1.Value > RPMBand2.Value Then
                RPMBand1.Value = RPMBand2.Value
            End If
            ' Band1 is the scale minimum, but a negative band1 gives a minimum of 0: band1 = -100
            ' gives ScaleMinValue 0.
            RPMGauge.ScaleMinValue = CDbl(IIf(RPMBand1.Value < 0, 0, RPMBand1.Value))
            RPMGauge.ScaleMaxValue = RPMMax.Value
            AdjustAGaugeTics(RPMGauge, dc)

            ' Copies the gauge's scale limits back into the editor, so any change AdjustAGaugeTics
            ' made to them shows in the controls and in the rings below.
            RPMBand1.Value = RPMGauge.ScaleMinValue
            RPMMax.Value = RPMGauge.ScaleMaxValue

            ' One ring per band. Controls for bands above the count are hidden, but their values
            ' are kept.
            RPMGauge.Annulars = RPMBandCnt.Value
            RPMBand5.Visible = (RPMBandCnt.Value > 4)
            lblRPMBand5.Visible = (RPMBandCnt.Value > 4)
            RPMBand4.Visible = (RPMBandCnt.Value > 3)
            lblRPMBand4.Visible = (RPMBandCnt.Value > 3)
            RPMBand3.Visible = (RPMBandCnt.Value > 2)
            lblRPMBand3.Visible = (RPMBandCnt.Value > 2)
            RPMBand2.Visible = (RPMBandCnt.Value > 1)
            lblRPMBand2.Visible = (RPMBandCnt.Value > 1)

            ' The highest band in use becomes the high limit, gets colour code 195 and takes the
            ' high alarm value. The bands under it are cleared as limits. Case Else covers counts
            ' 1 and 2, so with one band the hidden RPMBand2 is still set.
            Select Case RPMBandCnt.Value
                Case 5       '4 red 3 yellow 2 green 1 red
                    RPMBand5.HighOrLowLimit = True
                    RPMBand4.HighOrLowLimit = False
                    RPMBand3.HighOrLowLimit = False
                    RPMBand2.HighOrLowLimit = False
                    RPMBand5.SelectedColor = 195
                    RPMBand5.Value = RPMHiAlarm.Value
                Case 4  '3 red 2 green 1 red
                    RPMBand4.HighOrLowLimit = True
                    RPMBand3.HighOrLowLimit = False
                    RPMBand2.HighOrLowLimit = False
                    RPMBand4.SelectedColor = 195
                    RPMBand4.Value = RPMHiAlarm.Value
                Case 3  '2 yellow 1 red
                    RPMBand3.HighOrLowLimit = True
                    RPMBand2.HighOrLowLimit = False
                    RPMBand3.SelectedColor = 195
                    RPMBand3.Value = RPMHiAlarm.Value
                Case Else
                    RPMBand2.SelectedColor = 195
                    RPMBand2.HighOrLowLimit = True
                    RPMBand2.Value = RPMHiAlarm.Value
            End Select

            ' Setting AnnularID selects a ring, and the property sets after it apply to that ring.
            ' Each deeper level first sets the current ring's stop to the next band's value, then
            ' switches to the next ring. With 3 bands at 0, 2000 and 2500 and a max of 3000, the
            ' rings run 0-2000, 2000-2500 and 2500-3000.
            RPMGauge.AnnularID = 0
            RPMGauge.AnnularColor = RPMBand1.ColorValue
            RPMGauge.AnnularStartValue = RPMBand1.Value
            RPMGauge.AnnularInnerRadius = 0.9
            RPMGauge.AnnularOuterRadius = 1
            If RPMBandCnt.Value = 1 Then
                RPMGauge.AnnularStopValue = RPMMax.Value
            Else
                RPMGauge.AnnularStopValue = RPMBand2.Value
                RPMGauge.AnnularID = 1
                RPMGauge.AnnularColor = RPMBand2.ColorValue
                RPMGauge.AnnularStartValue = RPMBand2.Value
                RPMGauge.AnnularInnerRadius = 0.9
                RPMGauge.AnnularOuterRadius = 1
                If RPMBandCnt.Value = 2 Then
                    RPMGauge.AnnularStopValue = RPMMax.Value
                Else
                    RPMGauge.AnnularStopValue = RPMBand3.Value
                    RPMGauge.AnnularID = 2
                    RPMGauge.AnnularColor = RPMBand3.ColorValue
                    RPMGauge.AnnularStartValue = RPMBand3.Value
                    ' The stop value is provisionally the scale max. The next level overwrites it
                    ' with the next band's value while this ring is still selected.
                    RPMGauge.AnnularStopValue = RPMMax.Value
                    RPMGauge.AnnularInnerRadius = 0.9
                    RPMGauge.AnnularOuterRadius = 1
                    If RPMBandCnt.Value = 3 Then
                        RPMGauge.AnnularStopValue = RPMMax.Value
                    Else
                        RPMGauge.AnnularStopValue = RPMBand4.Value
                        RPMGauge.AnnularID = 3
                        RPMGauge.AnnularColor = RPMBand4.ColorValue
                        RPMGauge.AnnularStartValue = RPMBand4.Value
                        RPMGauge.AnnularStopValue = RPMMax.Value
                        RPMGauge.AnnularInnerRadius = 0.9
                        RPMGauge.AnnularOuterRadius = 1
                        If RPMBandCnt.Value = 4 Then
                            RPMGauge.AnnularStopValue = RPMMax.Value
                        Else
                            RPMGauge.AnnularStopValue = RPMBand5.Value
                            RPMGauge.AnnularID = 4
                            RPMGauge.AnnularColor = RPMBand5.ColorValue
                            RPMGauge.AnnularStartValue = RPMBand5.Value
                            RPMGauge.AnnularStopValue = RPMMax.Value
                            RPMGauge.AnnularInnerRadius = 0.9
                            RPMGauge.AnnularOuterRadius = 1
                        End If
                    End If
                End If
            End If
            ' Sets the scale limits again from the editor values after the rings are configured,
            ' with the same non-negative rule for the minimum.
            RPMGauge.ScaleMinValue = CDbl(IIf(RPMBand1.Value < 0, 0, RPMBand1.Value))
            RPMGauge.ScaleMaxValue = RPMMax.Value

            ' The preview now matches the editor.
            NeedPreview = False
        Catch ex As Exception
            Status = "Error setting RPM gauge values"
        End Try
    End Sub

    ''' <summary>
    ''' Choosing 3 bands puts band3 at the alarm and band2 50 below it. An alarm of 2700 gives 2650
    ''' and 2700. Any other count puts band2 at the alarm. The preview is redrawn immediately.
    ''' </summary>
    Private Sub RPMBandCnt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPMBandCnt.ValueChanged
        Try
            If Initialized Then
                Select Case RPMBandCnt.Value
                    Case 3
                        RPMBand3.Value = RPMHiAlarm.Value
                        RPMBand2.Value = RPMHiAlarm.Value - 50
                    Case Else
                        RPMBand2.Value = RPMHiAlarm.Value
                End Select
                GaugeChanged = True
                RefreshRPM()
            End If
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Raising band1 pushes band2 up to match, so the band values never decrease. The change is
    ''' only flagged; the preview redraws later.
    ''' </summary>
    Private Sub RPMBand1_Changed() Handles RPMBand1.Changed
        Try
            If Initialized Then
                If RPMBand2.Value < RPMBand1.Value Then
                    RPMBand2.Value = RPMBand1.Value
                End If
                If RPMBand1.Value > RPMBand2.Value Then
                    RPMBand2.Value = RPMBand1.Value
                End If
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Band2 itself is held at or above band1, and it pushes band3 up. When only two bands are in
    ''' use, band2 is the top band, so the high alarm follows it.
    ''' </summary>
    Private Sub RPMBand2_Changed() Handles RPMBand2.Changed
        Try
            If Initialized Then
                If RPMBand2.Value < RPMBand1.Value Then
                    RPMBand2.Value = RPMBand1.Value
                End If
                If RPMBand2.Value > RPMBand3.Value Then
                    RPMBand3.Value = RPMBand2.Value
                End If
                If (RPMBandCnt.Value = 2) Then
                    RPMHiAlarm.Value = RPMBand2.Value
                End If
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lowering band3 drags band2 down, and raising it pushes band4 up. With three bands, band3 is
    ''' the top band and sets the alarm.
    ''' </summary>
    Private Sub RPMBand3_Changed() Handles RPMBand3.Changed
        Try
            If Initialized Then
                If RPMBand3.Value < RPMBand2.Value Then
                    RPMBand2.Value = RPMBand3.Value
                End If
                If RPMBand3.Value > RPMBand4.Value Then
                    RPMBand4.Value = RPMBand3.Value
                End If
                If (RPMBandCnt.Value = 3) Then
                    RPMHiAlarm.Value = RPMBand3.Value
                End If
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern one band higher: band3 follows it down, band5 follows it up, and with four
    ''' bands band4 is the alarm.
    ''' </summary>
    Private Sub RPMBand4_Changed() Handles RPMBand4.Changed
        Try
            If Initialized Then
                If RPMBand4.Value < RPMBand3.Value Then
                    RPMBand3.Value = RPMBand4.Value
                End If
                If RPMBand4.Value > RPMBand5.Value Then
                    RPMBand5.Value = RPMBand4.Value
                End If
                If (RPMBandCnt.Value = 4) Then
                    RPMHiAlarm.Value = RPMBand4.Value
                End If
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A band5 above the scale max raises the max to a whole hundred above it. For 3220, CInt(33.2)
    ''' = 33, so the max becomes 3300. Band5 has no band above it, so it only drags band4 down.
    ''' </summary>
    Private Sub RPMBand5_Changed() Handles RPMBand5.Changed
        Try
            If Initialized Then
                If RPMBand5.Value > RPMMax.Value Then
                    Dim i As Integer = CInt(RPMBand5.Value / 100 + 1)
                    RPMMax.Value = i * 100
                End If
                If RPMBand5.Value < RPMBand4.Value Then
                    RPMBand4.Value = RPMBand5.Value
                End If
                If (RPMBandCnt.Value = 5) Then
                    RPMHiAlarm.Value = RPMBand5.Value
                End If
                GaugeChanged = True
                NeedPreview = True
            End If
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Any change to the scale max only marks the gauge dirty; RefreshRPM applies it.
    ''' </summary>
    Private Sub RPMMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPMMax.ValueChanged
        GaugeChanged = True
        NeedPreview = True
    End Sub

    ''' <summary>
    ''' Text typed into the spinner may not be committed to Value yet. A parseable entry that
    ''' differs from Value still marks the gauge dirty when focus leaves.
    ''' </summary>
    Private Sub RPMMax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPMMax.LostFocus
        Dim typed As Double
        If Double.TryParse(Me.RPMMax.Text, typed) AndAlso typed <> Me.RPMMax.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    ''' <summary>
    ''' An alarm above the scale max lifts the max with the same rounding as band5: 3220 gives 3300.
    ''' The bands themselves are not moved here.
    ''' </summary>
    Private Sub RPMHiAlarm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPMHiAlarm.ValueChanged
        GaugeChanged = True
        NeedPreview = True
        If RPMHiAlarm.Value > RPMMax.Value Then
            Dim i As Integer = CInt(RPMHiAlarm.Value / 100 + 1)
            RPMMax.Value = i * 100
        End If
    End Sub

    Private Sub RPMHiAlarm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPMHiAlarm.LostFocus
        Dim typed As Double
        If Double.TryParse(Me.RPMHiAlarm.Text, typed) AndAlso typed <> Me.RPMHiAlarm.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    ''' <summary>
    ''' Sets dp_loc on the configuration of gauge slot 9, then redraws the preview.
    ''' </summary>
    Private Sub btnPreviewRPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewRPM.Click
        Try
            Dim dc As DisplayCfgData = EDM.GetGauge(9).DispCfg

            ' dp_loc is set from whether RPMBand1 is zero; a failure here is ignored so the preview
            ' still redraws.
            If RPMBand1.Value = 0 Then
                dc.dp_loc = 24
            Else
                dc.dp_loc = 16
            End If
        Catch ex As Exception
        End Try

        ' The second pass starts from the band order, scale limits and alarm values that the first
        ' pass wrote back into the editor.
        RefreshRPM()
        RefreshRPM() ' FIX 1/19
        NeedPreview = False
    End Sub

    ''' <summary>
    ''' Defaults are loaded again after the first refresh, because RefreshRPM writes band1, the max
    ''' and the top band back into the editor. The second refresh then draws from the freshly loaded
    ''' values.
    ''' </summary>
    Private Sub btnDefaultRPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultRPM.Click
        LoadRPMDefaults()
        RefreshRPM()
        LoadRPMDefaults()
        RefreshRPM()
    End Sub

    ''' <summary>
    ''' Loads the default limits of the RPM gauge and puts them into the RPM editor.
    ''' </summary>
    Private Sub LoadRPMDefaults()
        Try
            ' The returned points are band starts followed by the scale max, so the second-to-last
            ' point is where the top band begins, and the alarm is placed there. Points 0, 2000,
            ' 2700 and 3000 give 3 bands, a max of 3000 and an alarm of 2700.
            Dim p() As Double = LoadZoomDefaults(GaugeLocs.RPM_X_RPM, New WizardPanel.LimitCtl() {RPMBand1, RPMBand2, RPMBand3, RPMBand4, RPMBand5}, RPMBandCnt, RPMMax)
            RPMHiAlarm.Value = p(p.Length - 2)
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the default limits of the round gauge in display slot disp_idx into the
    ''' configuration and into its editor's scale maximum, band count, band values and colours.
    ''' Returns the points in shown units.
    ''' </summary>
    Private Function LoadZoomDefaults(ByVal disp_idx As Byte, ByVal BandCtls() As WizardPanel.LimitCtl, _
                ByVal Cnt As NumericUpDown, ByVal Max As NumericUpDown) As Double()
        ' Resets the stored limits for this gauge's limit index first, then re-reads the
        ' configuration so the defaults are what gets copied.
        EDM.LoadGaugeDefaults(EDM.GetGauge(disp_idx).DispCfg.limit_idx)
        Dim d As DisplayCfgData = EDM.GetGauge(disp_idx).DispCfg
        Dim l As LimitData = EDM.Limits(d.limit_idx)
        ' One entry per limit point. These are the band starts plus a final point that serves as
        ' the scale maximum.
        Dim p(l.RangeCnt - 1) As Double

        For i As Integer = 0 To l.RangeCnt - 1
            ' Converts each stored limit into shown units by dividing by StoredPerShown for this
            ' configuration.
            p(i) = l(i) / StoredPerShown(d)
        Next
        ' The last point sets the scale maximum. The band count is one less than the point count,
        ' because each band lies between two consecutive points.
        Max.Value = p(l.RangeCnt - 1)
        Cnt.Value = l.RangeCnt - 1
        ' From the lowest band up, so each band only pushes the ones above it.
        For i As Integer = 0 To l.RangeCnt - 2
            ' Each band's colour comes from the configuration's colour index through ColorLookup.
            BandCtls(i).ColorValue = ColorLookup(d.colors(i))
            BandCtls(i).Value = p(i)
        Next
        Return p
    End Function

#Region "rpm formating 08/29/2008"

    ''' <summary>
    ''' Each radio button applies a preset layout of band count, colours and band values, then
    ''' redraws. It acts only when the band count differs from the layout's, so rechecking the
    ''' current layout keeps the user's values. Setting RPMBandCnt.Value first runs
    ''' RPMBandCnt_ValueChanged, and the assignments after it override that handler's band values.
    ''' </summary>
    Private Sub RPMRB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RPMRYG.CheckedChanged, RPMRGRG.CheckedChanged, RPMRYGRG.CheckedChanged, RPMRG.CheckedChanged

        If Me.RPMRG.Checked And Not (Me.RPMBandCnt.Value = 2) Then
            Me.RPMBandCnt.Value = 2
            Me.RPMBand1.ColorValue = Color.Lime
            Me.RPMBand2.ColorValue = Color.Red
            Me.RPMBand2.Value = Me.RPMHiAlarm.Value
            Me.RefreshRPM()
        ElseIf Me.RPMRYG.Checked And Not (Me.RPMBandCnt.Value = 3) Then
            Me.RPMBandCnt.Value = 3
            Me.RPMBand1.ColorValue = Color.Lime
            Me.RPMBand2.ColorValue = Color.Yellow
            Me.RPMBand3.ColorValue = Color.Red
            ' Yellow starts 50 below the alarm and red starts at the alarm. An alarm of 2700 gives
            ' 2650 and 2700.
            Me.RPMBand2.Value = Me.RPMHiAlarm.Value - 50
            Me.RPMBand3.Value = Me.RPMHiAlarm.Value
            Me.RefreshRPM()
        ElseIf Me.RPMRGRG.Checked And Not (Me.RPMBandCnt.Value = 4) Then
            Me.RPMBandCnt.Value = 4
            Me.RPMBand1.ColorValue = Color.Lime
            Me.RPMBand2.ColorValue = Color.Red
            Me.RPMBand3.ColorValue = Color.Lime
            Me.RPMBand4.ColorValue = Color.Red
            ' The second and third bands get fixed values of 2100 and 2300. Only the top band
            ' follows the alarm.
            Me.RPMBand2.Value = 2100
            Me.RPMBand3.Value = 2300
            Me.RPMBand4.Value = Me.RPMHiAlarm.Value
            Me.RefreshRPM()
        ElseIf Me.RPMRYGRG.Checked And Not (Me.RPMBandCnt.Value = 5) Then
            Me.RPMBandCnt.Value = 5
            Me.RPMBand1.ColorValue = Color.Lime
            Me.RPMBand2.ColorValue = Color.Red
            Me.RPMBand3.ColorValue = Color.Lime
            Me.RPMBand4.ColorValue = Color.Yellow
            Me.RPMBand5.ColorValue = Color.Red
            ' With an alarm of 2700, the bands start at band1, 2100, 2300, 2650 and 2700, coloured
            ' lime, red, lime, yellow and red.
            Me.RPMBand2.Value = 2100
            Me.RPMBand3.Value = 2300
            Me.RPMBand4.Value = Me.RPMHiAlarm.Value - 50
            Me.RPMBand5.Value = Me.RPMHiAlarm.Value
            Me.RefreshRPM()
        End If


    End Sub

#End Region


#Region "MAP"

    ''' <summary>
    ''' Opens the MAP zoom editor over the wizard and loads it from the MAP gauge. GaugeChanged is
    ''' cleared at the end because the editor then only mirrors the gauge.
    ''' </summary>
    Private Sub MAP_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAP.DblClick
        If Initialized Then
            Try
                Dim vMax As Double = MaximumValue(MFD_MAP_IDX.MAP_MAP_IDX)
                Dim vMin As Double = MinimumValue(MFD_MAP_IDX.MAP_MAP_IDX)
                Dim LoLimitRequierd As Boolean
                Dim HiLimitRequierd As Boolean
                Dim a As Integer
                ' Whether a high or low limit is required decides which controls appear and the
                ' minimum band count below.
                HiLimitRequierd = HighLimitRequired(24)
                LoLimitRequierd = LowLimitRequired(24)
                btnMAPDefaults.Visible = True
                MapUnzoom.Visible = True
                ' On a primary configuration that may not change this value, a message is shown
                ' and the defaults and unzoom buttons are hidden. The editor still opens.
                If EDM.Cfg.IsPrimary Then
                    If Not OKtoChange(MFD_MAP_IDX.MAP_MAP_IDX) Then
                        MessageBox.Show(CANNOT_MODIFY)
                        btnMAPDefaults.Visible = False
                        MapUnzoom.Visible = False
                    End If
                End If
                MAPZoom.BringToFront()
                EnableNavigation(False)
                ' The MAP scale is clamped into the allowed range before it is copied, so the
                ' editor never opens outside that range.
                If MAP.ScaleMaxValue > vMax Then
                    MAP.ScaleMaxValue = vMax
                End If
                If MAP.ScaleMinValue < vMin Then
                    MAP.ScaleMinValue = vMin
                End If

                MapGauge.ScaleMaxValue = MAP.ScaleMaxValue
                MapGauge.ScaleMinValue = MAP.ScaleMinValue

                MapMax.Value = MAP.ScaleMaxValue

                ' The minimum and low-alarm controls appear only when a low limit is required.
                If LoLimitRequierd Then
                    MapMin.Value = MAP.ScaleMinValue
                    MapMin.Visible = True
                    MapLoAlarm.Visible = True
                    lblMapLoAlarm.Visible = True
                    lblMapMin.Visible = True
                Else
                    MapMin.Visible = False
                    MapLoAlarm.Visible = False
                    lblMapLoAlarm.Visible = False
                    lblMapMin.Visible = False
                End If

                ' One band plus one for each required limit. With both limits required, at least 3
                ' bands are allowed.
                MapBandCnt.Minimum = 1
                If HiLimitRequierd Then
                    MapBandCnt.Minimum += 1
                End If
                If LoLimitRequierd Then
                    MapBandCnt.Minimum += 1
                End If
                ' Every editor spinner is bounded by the allowed range, so values outside it
                ' cannot be entered.
                MapMax.Maximum = vMax
                MapMax.Minimum = vMin
                MapMin.Maximum = vMax
                MapMin.Minimum = vMin
                MAPBand1.Maximum = vMax
                MAPBand1.Minimum = vMin
                MAPBand2.Maximum = vMax
                MAPBand2.Minimum = vMin
                MAPBand3.Maximum = vMax
                MAPBand3.Minimum = vMin
                MAPBand4.Maximum = vMax
                MAPBand4.Minimum = vMin
                MAPBand5.Maximum = vMax
                MAPBand5.Minimum = vMin

                ' MapBandCnt raises an exception if MAP.Annulars lies outside its range, for
                ' example below the new Minimum. The editor then falls back to 3 bands and the
                ' defaults, and stops here.
                Try
                    MapBandCnt.Value = MAP.Annulars
                    MapGauge.Annulars = MAP.Annulars
                Catch ex As Exception
                    MapBandCnt.Value = 3
                    MapGauge.Annulars = 3
                    btnMAPDefaults_Click(sender, e)
                    Exit Sub
                End Try
                ' Copies each ring's colour into GaugeColors and its start and stop into the zoom
                ' gauge. The ring radii are reset on MAP itself.
                For a = 0 To MapGauge.Annulars - 1
                    MAP.AnnularID = a
                    GaugeColors(a) = MAP.AnnularColor

                    MapGauge.AnnularID = a
                    MapGauge.AnnularStartValue = MAP.AnnularStartValue
                    MapGauge.AnnularStopValue = MAP.AnnularStopValue
                    MapGauge.AnnularColor = GaugeColors(a)

                    MAP.AnnularInnerRadius = 0.9
                    MAP.AnnularOuterRadius = 1
                Next
                ' Band controls are loaded from ring start values, from the top ring down. The top
                ' band is always red, and the others keep the ring's colour.
                If (MapGauge.Annulars = 5) Then   '4 red 3 yellow 2 green 1 red
                    MAP.AnnularID = 4
                    MAPBand5.ColorValue = Color.Red
                    MAPBand5.Value = MAP.AnnularStartValue

                    MAP.AnnularID = 3
                    MAPBand4.ColorValue = GaugeColors(3)
                    MAPBand4.Value = MAP.AnnularStartValue

                    MAP.AnnularID = 2
                    MAPBand3.ColorValue = GaugeColors(2)
                    MAPBand3.Value = MAP.AnnularStartValue

                    MAP.AnnularID = 1
                    MAPBand2.ColorValue = GaugeColors(1)
                    MAPBand2.Value = MAP.AnnularStartValue
                End If
                If (MapGauge.Annulars = 4) Then   '3 red 2 green 1 red
                    MAP.AnnularID = 3
                    MAPBand4.ColorValue = Color.Red
                    MAPBand4.Value = MAP.AnnularStartValue

                    MAP.AnnularID = 2
                    MAPBand3.ColorValue = GaugeColors(2)
                    MAPBand3.Value = MAP.AnnularStartValue

                    MAP.AnnularID = 1
                    MAPBand2.ColorValue = GaugeColors(1)
                    MAPBand2.Value = MAP.AnnularStartValue
                End If
                If (MapGauge.Annulars = 3) Then   '2 red 1 green
                    MAP.AnnularID = 2
                    MAPBand3.ColorValue = Color.Red
                    MAPBand3.Value = MAP.AnnularStartValue

                    MAP.AnnularID = 1
                    ' With three rings and a low limit, the middle band is lime, between the red
                    ' low and high bands.
                    MAPBand2.ColorValue = IIf(LoLimitRequierd, Color.Lime, GaugeColors(1))
                    MAPBand2.Value = MAP.AnnularStartValue
                End If
                If (MapGauge.Annulars = 2) Then   '1 red
                    MAP.AnnularID = 1
                    MAPBand2.ColorValue = Color.Red
                    MAPBand2.Value = MAP.AnnularStartValue
                End If
                ' The low alarm is the start of the second ring, which is where the lowest band
                ' ends.
                MapLoAlarm.Value = MAPBand2.Value

                MAP.AnnularID = 0
                ' With a low limit, the lowest band is red.
                MAPBand1.ColorValue = IIf(LoLimitRequierd, Color.Red, GaugeColors(0))
                MAPBand1.Value = MAP.AnnularStartValue

                MAP.NeedleID = 0
                MapGauge.NeedleID = 0
                MapGauge.NeedleValue = MAP.NeedleValue

                ' Sets the band count again after the band values are loaded, then redraws the
                ' editor through RefreshMAP.
                MapBandCnt.Value = MapGauge.Annulars

                RefreshMAP()

                GaugeChanged = False
            Catch ex As Exception
                DbgOut(ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The step count comes from ScaleUtils for the RPM or MAP gauge type. create_integral_limits
    ''' is then given the scale limits and the label. Every data index other than 29 is treated as
    ''' MAP.
    ''' </summary>
    Private Sub AdjustAGaugeTics(ByRef ctl As AxAGAUGELib.AxAGauge, ByRef g As DisplayCfgData)
        If Initialized Then
            Dim tic_delta As Double
            Dim d As Double
            Dim steps As Integer
            Try
                d = ctl.ScaleMaxValue - ctl.ScaleMinValue
                Select Case g.data_idx
                    Case 29   ' RPM
                        steps = ScaleUtils.ChooseStepSize(ctl.ScaleMaxValue, ctl.ScaleMinValue, ScaleUtils.GAUGE_TYPE.RPM)
                        ScaleUtils.create_integral_limits(ctl.ScaleMaxValue, ctl.ScaleMinValue, g.label, steps, ScaleUtils.GAUGE_TYPE.RPM)
                    Case Else   ' MAP
                        steps = ScaleUtils.ChooseStepSize(ctl.ScaleMaxValue, ctl.ScaleMinValue, ScaleUtils.GAUGE_TYPE.MAP)
                        ScaleUtils.create_integral_limits(ctl.ScaleMaxValue, ctl.ScaleMinValue, g.label, steps, ScaleUtils.GAUGE_TYPE.MAP)
                End Select
                ' The span is recomputed because the scale limits may have been changed by
                ' create_integral_limits.
                d = ctl.ScaleMaxValue - ctl.ScaleMinValue
                ' Major tick spacing splits the span into steps - 1 intervals. A scale of 0-3000
                ' with 7 steps gives 500.
                tic_delta = d / (steps - 1)

                ' The first tick set gets the major spacing and the second the minor spacing.
                ctl.TicID = 0
                ctl.TicDelta = tic_delta
                ctl.TicID = 1

                ' Minor spacing divides the major spacing by a factor chosen by exact match: 100
                ' gives 50, 25 and 20 give 5, 10 gives 5, and 5 gives 1. Any other value, such as
                ' 500, is halved, giving 250.
                Select Case tic_delta
                    Case 100
                        ctl.TicDelta = tic_delta / 2
                    Case 25
                        ctl.TicDelta = tic_delta / 5
                    Case 20
                        ctl.TicDelta = tic_delta / 4
                    Case 10
                        ctl.TicDelta = tic_delta / 2
                    Case 5
                        ctl.TicDelta = tic_delta / 5
                    Case Else
                        ctl.TicDelta = tic_delta / 2
                End Select
            Catch ex As Exception
                DbgOut(ex.ToString)
            End Try
        End If
    End Sub

#End Region

End Class
