' Places gauges into the display slots and edits the colour bands and alarm limits of the preview
' gauge. To place a gauge, clicking an empty-slot panel or entering a gauge control takes the name
' selected in the primary or turbine list (chosen by TurbineMode). It returns the slot's previous
' caption to that list, configures the control from GetGauge, enables its channel and sets
' EDM.DisplayChanged. For band editing, the Band1–Band5, BandCnt, GaugeMin/GaugeMax and alarm
' controls feed the shared Bands and GaugeColors arrays and raise GaugeChanged/NeedPreview.
' RefreshGauge and SetBands redraw the preview, and dragging its pointers writes the values back
' through Gauge_Change. InitDetail silences these handlers during setup, and Initialized gates
' placement and SetBands.
Option Strict Off
Option Explicit On

Imports stdole
Imports LGAUGELib
Imports AGAUGELib
Imports AxLGAUGELib
Imports System.Math

Partial Public Class WizDisplay
    Inherits WizardPanel.WizardPanel

    Private Sub NoGauge_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoGauge0.Click, NoGauge1.Click, NoGauge2.Click, NoGauge3.Click, NoGauge4.Click, NoGauge5.Click, NoGauge6.Click, NoGauge7.Click, NoGauge8.Click
        Try
            Dim i, gidx As Integer
            Dim gname As String
            Dim NewGauge As AxLGauge
            Dim GPan As Panel
            Dim dispcfg As DisplayCfgData

            'no need to continue if we arrive here from ctrl-left-click
            If (lbGauges.SelectedItem Is Nothing) And (lbTGauges.SelectedItem Is Nothing) Then Exit Sub

            If Initialized Then

                ' The sender is the empty-slot panel, and its Tag (0 to 8) picks the matching
                ' GaugeN here and the matching P/Value/Gauge/NoGauge set further down. A Tag
                ' outside 0 to 8 matches no Case, so NewGauge stays Nothing, the Caption access
                ' below throws, and the Catch receives it.
                GPan = CType(sender, Panel)
                'get gauge index: this Gauge control index in the "mother" lgauge array and the tag of NoGauge....
                gidx = CInt(GPan.Tag)

                'get the gauge that belongs to this panel
                Select Case GPan.Tag
                    Case 0
                        NewGauge = Gauge0
                    Case 1
                        NewGauge = Gauge1
                    Case 2
                        NewGauge = Gauge2
                    Case 3
                        NewGauge = Gauge3
                    Case 4
                        NewGauge = Gauge4
                    Case 5
                        NewGauge = Gauge5
                    Case 6
                        NewGauge = Gauge6
                    Case 7
                        NewGauge = Gauge7
                    Case 8
                        NewGauge = Gauge8
                End Select

                'get an itm from primary gauge listbox before restoring the "unused gauge"
                gname = CStr(IIf(TurbineMode(), lbTGauges.SelectedItem, lbGauges.SelectedItem))

                ' The check is on the data index currently held by this slot, and it runs before
                ' any list or caption is touched. A refused replacement therefore leaves both
                ' lists and the slot as they were.
                If PrimaryValue(EDM.GetGauge(CType(GPan.Tag, Byte)).DataIndex) Then
                    MessageBox.Show(CANNOT_MODIFY, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If


                'get old one back in the selectlist box
                If (gname.Length > 0) And (NewGauge.Caption.Length > 0) Then
                    If TurbineMode() Then
                        ' Items.Add returns the index the caption landed at. Unless that index is
                        ' 0, the caption is cleared here, and gname is assigned to it on the next
                        ' step either way.
                        If lbTGauges.Items.Add(NewGauge.Caption) <> 0 Then NewGauge.Caption = ""
                    Else
                        If lbGauges.Items.Add(NewGauge.Caption) <> 0 Then NewGauge.Caption = ""
                    End If
                End If

                'set the new one out there
                NewGauge.Caption = gname

                'and  not in the selectlist box
                RemoveGaugeFromList(gname)

                ' The returned config carries limit_idx, which selects the EDM.Limits entry used
                ' to configure the control, and data_idx, which selects the channel to enable.
                dispcfg = GetGauge(gname, CType(NewGauge.Tag, Byte))

                ConfigureGauge(NewGauge, dispcfg, EDM.Limits(dispcfg.limit_idx))
                EDM.EnableChannel(dispcfg.data_idx)

                'then if the source gauge is hidden and the destination is NOT...
                Select Case GPan.Tag
                    ' Each slot passes its own four controls, matched by the same Tag as the first
                    ' Select Case.
                    Case 0
                        HideNoGauge(dispcfg, P0, Value0, Gauge0, NoGauge0)
                    Case 1
                        HideNoGauge(dispcfg, P1, Value1, Gauge1, NoGauge1)
                    Case 2
                        HideNoGauge(dispcfg, P2, Value2, Gauge2, NoGauge2)
                    Case 3
                        HideNoGauge(dispcfg, P3, Value3, Gauge3, NoGauge3)
                    Case 4
                        HideNoGauge(dispcfg, P4, Value4, Gauge4, NoGauge4)
                    Case 5
                        HideNoGauge(dispcfg, P5, Value5, Gauge5, NoGauge5)
                    Case 6
                        HideNoGauge(dispcfg, P6, Value6, Gauge6, NoGauge6)
                    Case 7
                        HideNoGauge(dispcfg, P7, Value7, Gauge7, NoGauge7)
                    Case 8
                        HideNoGauge(dispcfg, P8, Value8, Gauge8, NoGauge8)
                End Select
                ' IndexOf returns -1 when the entry is absent, so lblOAT shows only while "OAT"
                ' still sits in the primary list. The primary list is checked even in turbine
                ' mode.
                i = lbGauges.Items.IndexOf("OAT")
                lblOAT.Visible = (i > -1)

                ' SendToBack lowers the empty-slot panel in z-order beneath its sibling controls
                ' in the same container.
                GPan.SendToBack()
                EDM.DisplayChanged = True
            End If

        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try

    End Sub


    ''' <summary>
    ''' Follows the same swap flow as NoGauge_Enter, except that the entered gauge control is itself
    ''' both the sender and the slot. Its Tag selects the EDM gauge entry.
    ''' </summary>
    Private Sub Gauge_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TG00.Enter, TG01.Enter, TG02.Enter, TG03.Enter, TG04.Enter, TG05.Enter, TG06.Enter, TG07.Enter, TG08.Enter, TG09.Enter, TG10.Enter, TG11.Enter, Gauge0.Enter, Gauge1.Enter, Gauge2.Enter, Gauge3.Enter, Gauge4.Enter, Gauge5.Enter, Gauge6.Enter, Gauge7.Enter, Gauge8.Enter, NoGauge0.Enter
        Dim Gge As AxLGauge
        Dim gidx, i As Integer
        Dim gname As String
        Dim dispcfg As DisplayCfgData

        Try

            'no need to continue if we arrive here from ctrl-left-click
            If (lbGauges.SelectedItem Is Nothing) And (lbTGauges.SelectedItem Is Nothing) Then Exit Sub

            If Initialized Then

                Gge = CType(sender, AxLGauge)
                'get gauge index: this Gauge control index in the "mother" lgauge array and the tag of NoGauge....
                gidx = CInt(Gge.Tag)

                'get an itm from primary gauge listbox before restoring the "unused gauge"
                gname = CStr(IIf(TurbineMode(), lbTGauges.SelectedItem, lbGauges.SelectedItem))

                If PrimaryValue(EDM.GetGauge(CType(Gge.Tag, Byte)).DataIndex) Then
                    MessageBox.Show(CANNOT_MODIFY, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If


                'get old one back in the selectlist box
                If (gname.Length > 0) And (Gge.Caption.Length > 0) Then
                    If TurbineMode() Then
                        If lbTGauges.Items.Add(Gge.Caption) <> 0 Then Gge.Caption = ""
                    Else
                        If lbGauges.Items.Add(Gge.Caption) <> 0 Then Gge.Caption = ""
                    End If
                End If

                'set the new one out there
                Gge.Caption = gname

                'and  not in the selectlist box
                RemoveGaugeFromList(gname)

                dispcfg = GetGauge(gname, CType(Gge.Tag, Byte))
                ' The label is forced to the chosen name before ConfigureGauge; NoGauge_Enter
                ' keeps the label that GetGauge returned.
                dispcfg.label = gname

                ConfigureGauge(Gge, dispcfg, EDM.Limits(dispcfg.limit_idx))
                EDM.EnableChannel(dispcfg.data_idx)

                'fix visibility of oat label
                i = lbGauges.Items.IndexOf("OAT")
                lblOAT.Visible = (i > -1)

                'changes implemented!
                EDM.DisplayChanged = True

            End If
        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Copies the spin-box settings onto the preview Gauge and redraws it through SetBands. Band1
    ''' always starts at the scale minimum. HighAlarm sets the start of the topmost band and
    ''' LowAlarm sets the start of the second band.
    ''' </summary>
    Private Sub RefreshGauge()
        Dim i As Decimal

        Try
            ' Example: with Max 50 and Min 80, Min becomes 50, so the scale is never inverted.
            If GaugeMax.Value < GaugeMin.Value Then GaugeMin.Value = GaugeMax.Value

            Gauge.ScaleMin = CType(GaugeMin.Value, Double)
            Band1.Value = CType(GaugeMin.Value, Double)
            Gauge.ScaleMax = CType(GaugeMax.Value, Double)

            If HighAlarm.Visible Then
                i = CDec(BandCnt.Value)
                ' BandCnt 3 writes the high alarm into Band3. BandCnt 1 matches no branch, so the
                ' high alarm is not applied.
                If i = 5 Then
                    Band5.Value = CType(HighAlarm.Value, Double)
                ElseIf i = 4 Then
                    Band4.Value = CType(HighAlarm.Value, Double)
                ElseIf i = 3 Then
                    Band3.Value = CType(HighAlarm.Value, Double)
                ElseIf i = 2 Then
                    Band2.Value = CType(HighAlarm.Value, Double)
                End If
            End If

            If LowAlarm.Visible Then
                ' This runs after the high-alarm step, so with BandCnt 2 and both alarms visible,
                ' Band2 ends up holding the low alarm.
                Band2.Value = CType(LowAlarm.Value, Double)
            End If

            SetBands(Gauge)

            ' The flag is cleared only when the whole refresh succeeds; an exception leaves it
            ' set.
            NeedPreview = False
        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try

    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        RefreshGauge()
        'NOTE: the next call is required to display the colorband correctly in Glmin
        RefreshGauge()
        NeedPreview = False
    End Sub

    ''' <summary>
    ''' Value changes only flag the work. The preview is redrawn later, through btnPreview or a band
    ''' change.
    ''' </summary>
    Private Sub GaugeMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GaugeMin.ValueChanged
        GaugeChanged = True
        NeedPreview = True
    End Sub

    Private Sub GaugeMin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GaugeMin.LostFocus
        ' Val parses the text the user has typed but not yet committed. A mismatch with Value
        ' means an edit is pending, so it is flagged the same way.
        If Val(GaugeMin.Text) <> GaugeMin.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub


    Private Sub HighAlarm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HighAlarm.ValueChanged
        GaugeChanged = True
        NeedPreview = True
        ' The high alarm is capped at the scale maximum. Setting Value re-enters this handler
        ' once, and the second pass finds it already in range.
        If HighAlarm.Value > GaugeMax.Value Then HighAlarm.Value = GaugeMax.Value
    End Sub

    Private Sub HighAlarm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HighAlarm.LostFocus
        If Val(HighAlarm.Text) <> HighAlarm.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    Private Sub LowAlarm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowAlarm.ValueChanged
        GaugeChanged = True
        NeedPreview = True
        ' The low alarm is raised to the scale minimum, mirroring the high-alarm cap.
        If LowAlarm.Value < GaugeMin.Value Then LowAlarm.Value = GaugeMin.Value
    End Sub

    Private Sub LowAlarm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LowAlarm.LostFocus
        If Val(LowAlarm.Text) <> LowAlarm.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub

    Private Sub GaugeMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GaugeMax.ValueChanged
        GaugeChanged = True
        NeedPreview = True
    End Sub

    Private Sub GaugeMax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GaugeMax.LostFocus
        If Val(GaugeMax.Text) <> GaugeMax.Value Then
            GaugeChanged = True
            NeedPreview = True
        End If
    End Sub


    ''' <summary>
    ''' Lays out one gauge control from EDM's DispCfg for its Tag and the shared Bands and
    ''' GaugeColors arrays. It sets band spans and radii, adds draggable boundary pointers (on the
    ''' preview Gauge only) and sets tic layout by mode and limit index.
    ''' </summary>
    Private Sub SetBands(ByRef ctl As AxLGauge)
        Dim i As Integer
        Dim MajorTics As Boolean
        Dim MinorTics As Boolean
        Dim dcfg As DisplayCfgData
        Dim nTicks, offset As Double
        Dim nZoom As Boolean
        Dim scaleTics As Boolean
        Dim Delta As Double
        Dim noSmooth As Boolean
        Dim Adelta As Double

        Try
            If Initialized Then

                noSmooth = IIf(ctl.Bands > ctl.Bands, True, False)

                dcfg = EDM.GetGauge(CType(ctl.Tag, Byte)).DispCfg
                ' nTicks becomes the pointer snap increment used further down; the branches below
                ' may rescale it.
                nTicks = GetLimitStep(dcfg.limit_idx)
                MajorTics = False
                MinorTics = False

                If TurbineMode() Then
                    'tic setup for power setting bargraph
                    If dcfg.limit_idx = 3 Then
                        ' Example: when units_idx is 0, a step of 50 becomes a snap of 5.
                        nTicks = nTicks / IIf(EDM.Cfg.units_idx > 0, 1, 10)
                    End If
                Else
                    ' In non-turbine mode, Tags 12 and 13 select the fixed major and minor tic
                    ' layouts near the end of this method.
                    MajorTics = (ctl.Tag = 12)
                    MinorTics = (ctl.Tag = 13)

                    'fuel flow setup for 2x
                    If dcfg.limit_idx = 7 Then
                        nTicks = nTicks / IIf(EDM.Cfg.units_idx > 0, 1, 10)
                    End If

                    If dcfg.limit_idx = 8 Then
                        ' For limit 8, the snap is 1 when FPTransducer is above 2 and 0.5
                        ' otherwise, replacing the limit step.
                        nTicks = IIf(EDM.Cfg.FPTransducer > 2, 1, 0.5)
                    End If
                End If

                ' The band editors follow the count: 3 bands shows Band2 and Band3 and hides Band4
                ' and Band5. Band1 is always shown.
                Band5.Visible = IIf(ctl.Bands = 5, True, False)
                Band4.Visible = IIf(ctl.Bands > 3, True, False)
                Band3.Visible = IIf(ctl.Bands > 2, True, False)
                Band2.Visible = IIf(ctl.Bands > 1, True, False)
                lbl5.Visible = IIf(ctl.Bands = 5, True, False)
                lbl4.Visible = IIf(ctl.Bands > 3, True, False)
                lbl3.Visible = IIf(ctl.Bands > 2, True, False)
                lbl2.Visible = IIf(ctl.Bands > 1, True, False)

                If ctl Is Gauge Then
                    ' Only the lower side of GaugeMin and the upper side of GaugeMax are clamped
                    ' before the scale is written back into the spin boxes.
                    GaugeMin.Value = IIf(ctl.ScaleMin < GaugeMin.Minimum, GaugeMin.Minimum, ctl.ScaleMin)
                    GaugeMax.Value = IIf(ctl.ScaleMax > GaugeMax.Maximum, GaugeMax.Maximum, ctl.ScaleMax)
                End If

                ctl.PointerID = 0
                'no pointer for engine rpm, egts temps!
                If TurbineMode() Then
                    ' Pointer 0 sits at mid-scale: with a scale from 0 to 100 it reads 50.
                    ' Gauge_Change skips it because it starts reading at pointer 1.
                    ctl.PointerValue = ctl.ScaleMin + (ctl.ScaleMax - ctl.ScaleMin) / 2
                Else
                    If (ctl.Tag < 12) Then ctl.PointerValue = ctl.ScaleMin + (ctl.ScaleMax - ctl.ScaleMin) / 2
                End If

                ' Each band runs from its own start to the next band's start, and the last band
                ' runs to ScaleMax. Example: Bands {0, 40, 80} with a max of 100 gives 0–40, 40–80
                ' and 80–100.
                For i = 0 To ctl.Bands - 1
                    ctl.BandID = i
                    ctl.BandStart = Bands(i)
                    If i = ctl.Bands - 1 Then
                        ctl.BandStop = ctl.ScaleMax
                    Else
                        ctl.BandStop = Bands(i + 1)
                    End If

                    'set band radiuses
                    If TurbineMode() Then
                        ctl.BandInner = 0.75
                        ctl.BandOuter = 0.85
                    Else
                        ' Tags above 13 match no Case, so they keep whatever radii the control
                        ' already had.
                        Select Case ctl.Tag
                            Case Is < 12
                                ctl.BandInner = 0.75
                                ctl.BandOuter = 0.85
                            Case 12
                                ctl.BandInner = 0.6
                                ctl.BandOuter = 0.7
                            Case 13
                                ctl.BandInner = 0.5
                                ctl.BandOuter = 0.6
                        End Select
                    End If
                    'set the band color
                    ctl.BandColor = GaugeColors(i)

                Next i

                ' Only the preview gets boundary pointers, with pointer i placed on Bands(i). The
                ' pointer count equals the band count, because pointer 0 is the mid-scale one.
                If ctl Is Gauge Then
                    ctl.Pointers = ctl.Bands
                    For i = 1 To ctl.Bands - 1
                        ' Each pointer is offset a further 0.05 (0.05, 0.10, …) so that
                        ' neighbouring pointers do not overlap. BandInner here is the value left
                        ' by the last band in the loop.
                        Delta = i * 0.05
                        ctl.PointerID = i
                        ctl.PointerType = LGAUGELib.enumPointerType.gmPointerLine
                        ctl.PointerShape = 2
                        ctl.PointerInner = ctl.BandInner + Delta
                        If ctl.Tag < 12 Then
                            ctl.PointerInner = ctl.PointerInner - 0.1 'l'arco è un po più piccolo per i valori < 12
                        End If
                        ctl.PointerOuter = Delta
                        ctl.PointerWidth = 0.05
                        ctl.PointerColor = GaugeColors(i)
                        ctl.PointerValue = Bands(i)
                        ctl.PointerDigital = True
                        ctl.PointerDigitalAttach = True
                        ' Gauge and ctl are the same object inside this branch, so the readout is
                        ' placed using the current pointer's own radii.
                        ctl.PointerDigitalX = Gauge.PointerOuter + (Gauge.PointerInner - Gauge.PointerOuter) / 2 - 0.1
                        ctl.PointerDigitalColor = Color.Black
                        ' The masked DP_BIT of dp_loc serves directly as the number of decimals
                        ' shown on each pointer readout.
                        ctl.PointerDigitalDecimals = CType(dcfg.dp_loc And DP_Flags.DP_BIT, Short)
                        ctl.PointerSnap = True
                        ctl.PointerSnapIncrement = nTicks
                        ' Dragging is allowed only for limits that OKtoChange accepts; the other
                        ' pointers are display-only.
                        If OKtoChange(dcfg.limit_idx) Then
                            ctl.PointerMouseControl = LGAUGELib.enumMouseMode.gmMouseModeDrag
                        Else
                            ctl.PointerMouseControl = LGAUGELib.enumMouseMode.gmMouseModeNone
                        End If
                    Next i
                End If

                If TurbineMode() Then
                    'turbine display setup
                    offset = ctl.ScaleMax - ctl.ScaleMin
                    scaleTics = False

                    ' Limits 6 and 7 get a single tic set spaced at a quarter of the span, which
                    ' is measured before SmoothScale. Example: a span of 200 gives a delta of 50.
                    If (dcfg.limit_idx = 6) Or (dcfg.limit_idx = 7) Then
                        scaleTics = True
                    End If

                    SmoothScale(ctl, dcfg)

                    If scaleTics Then
                        ctl.Tics = 1
                        ctl.TicID = 0
                        ctl.TicDelta = offset / 4
                    End If

                ElseIf MajorTics Then
                    ctl.Tics = 1
                    ctl.TicID = 0
                    ctl.TicDelta = 75
                    ctl.TicInner = 0.7
                    ctl.TicOuter = 0.8
                    ctl.TicLabelOn = False
                ElseIf MinorTics Then
                    ctl.Tics = 1
                    ctl.TicID = 0
                    'come mai un tic ogni 50 ?????
                    ctl.TicDelta = 50
                    ctl.TicInner = 0.4
                    ctl.TicOuter = 0.5
                    ctl.TicLabelOn = True
                    ctl.TicLabelPosition = 0.77
                Else
                    nZoom = False

                    'compute the piu intuitiva allowable autozoom change
                    Adelta = ctl.ScaleMax - ctl.ScaleMin

                    'draw tics if required
                    If (dcfg.limit_idx = 12) Or (dcfg.limit_idx = 13) Then nZoom = True
                    'smooth 4 applicable limits
                    SmoothScale(ctl, dcfg)
                    'setup final tic range (order is important!!! [smooth, autoscale, draw tic])
                    If nZoom Then
                        ctl.Tics = 1
                        ctl.TicID = 0
                        ctl.TicDelta = Adelta / 4
                    End If
                End If

            End If

            ' This runs even when Initialized is False, so the preview's labels on tic set 0 are
            ' always switched on.
            If ctl Is Gauge Then
                ctl.TicID = 0
                ctl.TicLabelOn = True
            End If

        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Resizes the band count of the preview. When the count grows, each band start is raised to at
    ''' least the start below it. Example: Band1 20 and Band2 10 makes Band2 20, so newly shown
    ''' bands never start below earlier ones.
    ''' </summary>
    Private Sub BandCnt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BandCnt.ValueChanged
        Dim dcfg As DisplayCfgData
        Dim Hi, Lo As Boolean

        If InitDetail Then Exit Sub

        Try
            'display alarm warnings?
            dcfg = EDM.GetGauge(CType(LastCtlUsed.Tag, Byte)).DispCfg
            Hi = HighLimitRequired(dcfg.data_idx)
            Lo = LowLimitRequired(dcfg.data_idx)

            If BandCnt.Value > Gauge.Bands Then
                If Band2.Value < Band1.Value Then Band2.Value = Band1.Value
                If Band3.Value < Band2.Value Then Band3.Value = Band2.Value
                If Band4.Value < Band3.Value Then Band4.Value = Band3.Value
                If Band5.Value < Band4.Value Then Band5.Value = Band4.Value
            End If
            'this fixes the "low alarm - high alarm recursive sync"  
            LockAlarmColors(dcfg, Hi, Lo)

            ' The alarm colours are locked first, and only then are the new count applied and the
            ' bands redrawn.
            Gauge.Bands = BandCnt.Value
            SetBands(Gauge)
            NeedPreview = True
            GaugeChanged = True

        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Stores the control's chosen colour in the GaugeColors slot that SetBands reads for band
    ''' index and pointer index.
    ''' </summary>
    Private Sub SetColor(ByVal index As Integer, ByVal ctl As WizardPanel.LimitCtl)
        GaugeColors(index) = ctl.ColorValue
    End Sub

    ''' <summary>
    ''' BandN writes Bands(N-1) and its colour, then redraws at once. RefreshGauge clears
    ''' NeedPreview again if the redraw succeeds.
    ''' </summary>
    Private Sub Band1_Changed() Handles Band1.Changed
        If InitDetail Then Exit Sub

        Bands(0) = Band1.Value
        SetColor(0, Band1)

        GaugeChanged = True
        NeedPreview = True
        RefreshGauge()
    End Sub

    Private Sub Band2_Changed() Handles Band2.Changed
        If InitDetail Then Exit Sub

        Bands(1) = Band2.Value
        SetColor(1, Band2)

        GaugeChanged = True
        NeedPreview = True
        RefreshGauge()
    End Sub

    Private Sub Band3_Changed() Handles Band3.Changed
        If InitDetail Then Exit Sub

        Bands(2) = Band3.Value
        SetColor(2, Band3)

        GaugeChanged = True
        NeedPreview = True
        RefreshGauge()
    End Sub

    Private Sub Band4_Changed() Handles Band4.Changed
        If InitDetail Then Exit Sub

        Bands(3) = Band4.Value
        SetColor(3, Band4)

        GaugeChanged = True
        NeedPreview = True
        RefreshGauge()
    End Sub

    Private Sub Band5_Changed() Handles Band5.Changed
        If InitDetail Then Exit Sub

        Bands(4) = Band5.Value
        SetColor(4, Band5)

        GaugeChanged = True
        NeedPreview = True
        RefreshGauge()
    End Sub


    Private Sub pointer_fixup()
        Dim i As Integer
        Dim j As Double
        Dim k As Integer

        Try
            ' Repeated passes over the neighbouring pairs from Bands(1) up sort them. Bands(0) is
            ' never moved. With BandCnt 4 each pass checks the pairs (1,2) and (2,3).
            For k = 1 To CType(BandCnt.Value - 2, Integer)
                For i = 1 To CType(BandCnt.Value - 2, Integer)
                    If Bands(i) > Bands(i + 1) Then
                        j = Bands(i + 1)
                        Bands(i + 1) = Bands(i)
                        Bands(i) = j
                    End If
                Next
            Next

        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Fires when the preview changes, for example when its pointers are dragged. Pointers 1 and up
    ''' map to Bands(1) and up, and the mid-scale pointer 0 is ignored. The values are then sorted
    ''' and pushed back to the alarm and band editors.
    ''' </summary>
    Private Sub Gauge_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gauge.Change
        Dim i As Integer

        If InitDetail Then Exit Sub

        Try
            For i = 1 To Gauge.Pointers - 1
                Gauge.PointerID = i
                Bands(i) = Gauge.PointerValue
            Next i

            'fix the broken pointer array
            pointer_fixup()

            If LowAlarm.Visible Then LowAlarm.Value = Bands(1)
            ' The high alarm takes the topmost boundary: with 4 bands, Pointers is 4 and HighAlarm
            ' gets Bands(3).
            If HighAlarm.Visible Then HighAlarm.Value = Bands(Gauge.Pointers - 1)

            ' All four editors are written whatever the band count, so hidden editors also track
            ' Bands.
            Band2.Value = Bands(1)
            Band3.Value = Bands(2)
            Band4.Value = Bands(3)
            Band5.Value = Bands(4)

            GaugeChanged = True
            NeedPreview = True
            'no point in planning the preview now before the user complete his action!

        Catch ex As Exception
            DbgOut(ex.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Returns a digit pattern for the value display: "00.0" (one decimal) when DP_BIT is set in
    ''' dp_loc, otherwise "000".
    ''' </summary>
    Private Function ValueStr(ByVal g As DisplayCfgData) As String
        If (g.dp_loc And DP_Flags.DP_BIT) > 0 Then
            Return "00.0"
        End If

        Return ("000")
    End Function


End Class
