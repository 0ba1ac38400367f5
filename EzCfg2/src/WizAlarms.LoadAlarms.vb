' Fills the alarm wizard page's numeric limit controls, row labels and unit captions from the EDM
' configuration's stored high and low limits. LoadAlarms takes one of two paths: turbine mode
' reads one set of limit indices and shows the TurbineAlarms panel, while the other path reads a
' different set of indices and hides that panel. Stored limits are scaled by dividing by 10, by
' num_decimals or by a gauge-dependent factor, and each alarm row's visibility then follows its
' enable flag through HideAlarmCtl. The Status property routes messages to the parent Wizard's
' status bar.
Imports WizardPanel

Partial Public Class WizAlarms
    Inherits WizardPanel.WizardPanel

    ''' <summary>
    ''' Each access casts Parent to Wizard, so the page must sit directly inside a Wizard; any other
    ''' parent makes CType throw, and no parent gives a null reference when StatusBar1 is read.
    ''' </summary>
    Private Property Status() As String
        Get
            Dim w As Wizard = CType(Parent, Wizard)
            Return w.StatusBar1.Text
        End Get
        Set(ByVal Value As String)
            Dim w As Wizard = CType(Parent, Wizard)
            w.StatusBar1.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads every alarm limit, enable flag and unit setting from Globals.EDM and pushes them into
    ''' this page's controls; on success it marks the page as needing a save.
    ''' </summary>
    Public Sub LoadAlarms()
        ' Held True for the whole load and cleared after the Try block, whether the load succeeded
        ' or failed.
        Me.LoadingForm = True
        Try
            ' Divisor for the remaining-fuel and fuel-flow limits: 10 when units_idx is 0, else 1,
            ' so a stored 25 becomes 2.5 or stays 25; the decimal places set further down follow
            ' the same test.
            Dim num_decimals As Integer = 10
            If Globals.EDM.Cfg.units_idx > 0 Then num_decimals = 1

            If Globals.TurbineMode Then
                ' Read once up front because the low-endurance row below falls back to Cfg.low_end
                ' when this limit is not positive.
                Dim LowEndLimit As Object = Globals.EDM.GetLowLimit(2)

                ' In turbine mode the battery and other rows use different limit indices and
                ' display-map indices from the piston path, e.g. volts come from limit 20 here but
                ' from limit 1 there.
                Globals.LoadAlarmCtl(HiAmps, Globals.EDM.GetHighLimit(0), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.AMPS_MAP_IDX), Globals.EDM.Cfg.AMP1_Primary)
                Globals.LoadAlarmCtl(HiBatt, Globals.EDM.GetHighLimit(20) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.TIT_MAP_IDX), Globals.EDM.Cfg.BUS1_Hi_Primary)
                Globals.LoadAlarmCtl(LowBatt, Globals.EDM.GetLowLimit(20) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.TIT_MAP_IDX), Globals.EDM.Cfg.BUS1_Lo_Primary)

                ' Transducer types above 2 keep fuel pressure in whole units up to 200; otherwise
                ' values are tenths, so a stored 155 shows as 15.5, with a ceiling of 50 under
                ' AutoLoad and 40 without.
                If (Globals.EDM.Cfg.FPTransducer > 2) Then
                    HiFP.Maximum = 200
                    LowFP.DecimalPlaces = 0
                    LowFP.Increment = 1

                    Globals.LoadAlarmCtl(LowFP, Globals.EDM.GetLowLimit(4), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CLD_MAP_IDX), Globals.EDM.Cfg.FP_LO_Primary)
                    Globals.LoadAlarmCtl(HiFP, Globals.EDM.GetHighLimit(4), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CLD_MAP_IDX), Globals.EDM.Cfg.FP_HI_Primary)

                Else
                    If (Globals.AutoLoad) Then
                        HiFP.Maximum = 50
                    Else
                        HiFP.Maximum = 40
                    End If
                    LowFP.DecimalPlaces = 1
                    LowFP.Increment = 0.1F

                    Globals.LoadAlarmCtl(LowFP, Globals.EDM.GetLowLimit(4) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CLD_MAP_IDX), Globals.EDM.Cfg.FP_LO_Primary)
                    Globals.LoadAlarmCtl(HiFP, Globals.EDM.GetHighLimit(4) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CLD_MAP_IDX), Globals.EDM.Cfg.FP_HI_Primary)
                End If
                Globals.LoadAlarmCtl(HiOilP, Globals.EDM.GetHighLimit(13), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.RTL_MAP_IDX), Globals.EDM.Cfg.OILP_Hi_Primary)
                Globals.LoadAlarmCtl(LowOilP, Globals.EDM.GetLowLimit(13), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.RTL_MAP_IDX), Globals.EDM.Cfg.OILP_Lo_Primary)
                Globals.LoadAlarmCtl(HiOilT, Globals.EDM.GetHighLimit(12), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.LTL_MAP_IDX), Globals.EDM.Cfg.OILT_Hi_Primary)
                Globals.LoadAlarmCtl(LowOilT, Globals.EDM.GetLowLimit(12), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.LTL_MAP_IDX), Globals.EDM.Cfg.OILT_Lo_Primary)
                Globals.LoadAlarmCtl(LowRem, Globals.EDM.GetLowLimit(15) / num_decimals, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.OAT_MAP_IDX), Globals.EDM.Cfg.REM_Primary)

                ' IIf evaluates both arguments before choosing; a stored limit of 0 or less
                ' selects Cfg.low_end, and the Object comparison is late-bound before CDec
                ' converts the result.
                Globals.LoadAlarmCtl(LowEnd, CDec(IIf((LowEndLimit > 0), LowEndLimit, Globals.EDM.Cfg.low_end)), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CDT_MAP_IDX), Globals.EDM.Cfg.MIN_Primary)
                Globals.LoadAlarmCtl(LowFF, Globals.EDM.GetLowLimit(3) / num_decimals, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CHT_MAP_IDX), Globals.EDM.Cfg.FFLW_Primary)
                Globals.LoadAlarmCtl(HiITT, Globals.EDM.GetHighLimit(5), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.DIF_MAP_IDX), Globals.EDM.Cfg.ITT_Primary)
                ' HideAlarmCtl runs after loading and takes the row's enable flag with its label,
                ' high, low and units controls.
                Globals.HideAlarmCtl(Globals.EDM.Cfg.ITT_Enable, Me.lblITT, Me.HiITT, Me.LowITT, Me.ITTUnits)
                Globals.LoadAlarmCtl(HiTorque, Globals.EDM.GetHighLimit(18) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.REM_MAP_IDX), Globals.EDM.Cfg.TORQ_Primary)
                Globals.HideAlarmCtl(Globals.EDM.Cfg.Torque_Enable, Me.lblTorque, Me.HiTorque, Me.LowTorque, Me.TorqueUnits)

                Globals.LoadAlarmCtl(HiNg, Globals.EDM.GetHighLimit(9) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.HCHT_MAP_IDX), Globals.EDM.Cfg.Ng_Primary)
                ' The low and high Ng controls share one Primary flag, Ng_Primary.
                Globals.LoadAlarmCtl(LowNg, Globals.EDM.GetLowLimit(9) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.HCHT_MAP_IDX), Globals.EDM.Cfg.Ng_Primary)
                Globals.HideAlarmCtl(Globals.EDM.Cfg.Ng_Enable, Me.lblNg, Me.HiNg, Me.LowNg, Me.NgUnits)
                Globals.LoadAlarmCtl(HiNp, Globals.EDM.GetHighLimit(10), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.HP_MAP_IDX), Globals.EDM.Cfg.Np_Primary)
                Globals.HideAlarmCtl(Globals.EDM.Cfg.Np_Enable, Me.lblNp, Me.HiNp, Me.LowNp, Me.NpUnits)

                ' Brought to the front and shown only in turbine mode; the other path sends it
                ' back and hides it.
                TurbineAlarms.BringToFront()
                TurbineAlarms.Visible = True
            Else
                Globals.LoadAlarmCtl(HiAmps, Globals.EDM.GetHighLimit(0), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.AMPS_MAP_IDX), Globals.EDM.Cfg.AMP1_Primary)
                Globals.LoadAlarmCtl(HiBatt, Globals.EDM.GetHighLimit(1) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.BAT_MAP_IDX), Globals.EDM.Cfg.BUS1_Hi_Primary)
                Globals.LoadAlarmCtl(LowBatt, Globals.EDM.GetLowLimit(1) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.BAT_MAP_IDX), Globals.EDM.Cfg.BUS1_Lo_Primary)
                ' CHT and TIT pass False where other rows pass the negated OnDisplay test.
                Globals.LoadAlarmCtl(HiCHT, Globals.EDM.GetHighLimit(3), False, Globals.EDM.Cfg.CHT_Primary)
                Globals.LoadAlarmCtl(HiTIT, Globals.EDM.GetHighLimit(20), False, Globals.EDM.Cfg.TIT1_Primary)
                ' The caption reads TIT if either TIT channel is enabled; otherwise the same
                ' control is labelled EGT.
                If Globals.EDM.Cfg.TIT1_Enable Or Globals.EDM.Cfg.TIT2_Enable Then
                    lblTIT.Text = "TIT"
                Else
                    lblTIT.Text = "EGT"
                End If
                Globals.LoadAlarmCtl(HiDif, Globals.EDM.GetHighLimit(5), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.DIF_MAP_IDX), Globals.EDM.Cfg.DIF_Primary)
                Globals.LoadAlarmCtl(HiCLD, Globals.EDM.GetHighLimit(4), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CLD_MAP_IDX), Globals.EDM.Cfg.CLD_Primary)
                Globals.LoadAlarmCtl(HiMAP, Globals.EDM.GetHighLimit(14) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.MAP_MAP_IDX), Globals.EDM.Cfg.MAP_Primary)

                ' LowMAP is loaded and shown only when LowLimitRequired(24) is True; otherwise it
                ' is hidden and its current value is left as it is.
                If (Globals.LowLimitRequired(24) = True) Then
                    Globals.LoadAlarmCtl(LowMAP, Globals.EDM.GetLowLimit(14) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.MAP_MAP_IDX), Globals.EDM.Cfg.MAP_Primary)
                    LowMAP.Visible = True
                Else
                    LowMAP.Visible = False
                End If

                Globals.HideAlarmCtl(Globals.EDM.Cfg.MAP_Enable, Me.lblMAP, Me.HiMAP, Me.LoMAP, Me.MAPUnits)

                ' This branch applies only when the transducer type is above 2 and FullVersion
                ' exceeds the threshold; both conditions are required.
                If (Globals.EDM.Cfg.FPTransducer > 2 And Globals.EDM.FullVersion > 107827) Then
                    ' enhanced low word usage
                    Dim n As Integer = 1
                    ' Gauge 8's dp_loc DP_BIT decides the divisor: with the bit set a stored 150
                    ' shows as 15, without it as 150.
                    If ((Globals.EDM.Gauges(8).DispCfg.dp_loc And DP_Flags.DP_BIT) > 0) Then
                        n = 10
                    End If
                    HiFP.DecimalPlaces = 0
                    HiFP.Increment = 1
                    HiFP.Maximum = 200
                    LowFP.DecimalPlaces = 0
                    LowFP.Increment = CDec(1)
                    HiFP.Maximum = 200
                    Globals.LoadAlarmCtl(LowFP, Globals.EDM.GetLowLimit(8) / n, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.FUELP_MAP_IDX), Globals.EDM.Cfg.FP_LO_Primary)
                    Globals.LoadAlarmCtl(HiFP, Globals.EDM.GetHighLimit(8) / n, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.FUELP_MAP_IDX), Globals.EDM.Cfg.FP_HI_Primary)

                Else
                    ' Here values are always tenths for both controls; only the ceiling depends on
                    ' transducer type, 200 above type 2 and 50 otherwise.
                    If (Globals.EDM.Cfg.FPTransducer > 2) Then
                        HiFP.Maximum = 200
                    Else
                        HiFP.Maximum = 50
                    End If
                    LowFP.DecimalPlaces = 1
                    LowFP.Increment = 0.1F
                    HiFP.DecimalPlaces = 1
                    HiFP.Increment = 0.1F
                    Globals.LoadAlarmCtl(LowFP, Globals.EDM.GetLowLimit(8) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.FUELP_MAP_IDX), Globals.EDM.Cfg.FP_LO_Primary)
                    Globals.LoadAlarmCtl(HiFP, Globals.EDM.GetHighLimit(8) / 10, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.FUELP_MAP_IDX), Globals.EDM.Cfg.FP_HI_Primary)
                End If

                Globals.LoadAlarmCtl(HiRPM, Globals.EDM.GetHighLimit(19), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.RPM_MAP_IDX), Globals.EDM.Cfg.RPM_Primary)
                Globals.HideAlarmCtl(Globals.EDM.Cfg.RPM_Enable, Me.lblRPM, Me.HiRPM, Me.LoRPM, Me.RPMUnits)
                Globals.LoadAlarmCtl(HiOilP, Globals.EDM.GetHighLimit(17), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.OILP_MAP_IDX), Globals.EDM.Cfg.OILP_Hi_Primary)
                Globals.LoadAlarmCtl(LowOilP, Globals.EDM.GetLowLimit(17), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.OILP_MAP_IDX), Globals.EDM.Cfg.OILP_Lo_Primary)
                Globals.LoadAlarmCtl(HiOilT, Globals.EDM.GetHighLimit(16), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.OIL_MAP_IDX), Globals.EDM.Cfg.OILT_Hi_Primary)
                Globals.LoadAlarmCtl(LowOilT, Globals.EDM.GetLowLimit(16), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.OIL_MAP_IDX), Globals.EDM.Cfg.OILT_Lo_Primary)
                ' Remaining fuel and fuel flow share num_decimals, so both scale the same way for
                ' the chosen units.
                Globals.LoadAlarmCtl(LowRem, Globals.EDM.GetLowLimit(18) / num_decimals, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.REM_MAP_IDX), Globals.EDM.Cfg.REM_Primary)
                Globals.LoadAlarmCtl(LowEnd, Globals.EDM.GetLowLimit(22), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.END_MAP_IDX), Globals.EDM.Cfg.MIN_Primary)
                Globals.LoadAlarmCtl(LowFF, Globals.EDM.GetLowLimit(7) / num_decimals, Not Globals.OnDisplay(Globals.MFD_MAP_IDX.FF_MAP_IDX), Globals.EDM.Cfg.FFLW_Primary)

                Dim cdt_enabled As Boolean = False
                ' The CDT high limit is loaded only when Version is above 106 and CDT_Enable is
                ' set; cdt_enabled then keeps the row hidden in every other case.
                If (Globals.EDM.Version > 106 AndAlso Globals.EDM.Cfg.CDT_Enable) Then
                    Globals.LoadAlarmCtl(HiCDT, Globals.EDM.GetHighLimit(2), Not Globals.OnDisplay(Globals.MFD_MAP_IDX.CDT_MAP_IDX), Globals.EDM.Cfg.CDT_Primary)
                    cdt_enabled = True
                End If
                Globals.HideAlarmCtl(cdt_enabled, Me.lblCDT, Me.HiCDT, Me.LoCDT, Me.CDTUnits)
                TurbineAlarms.SendToBack()
                TurbineAlarms.Visible = False
            End If

            ' Runs for both modes; the volts row is shown when either battery input is enabled.
            Globals.HideAlarmCtl(Globals.EDM.Cfg.Amp1_Enable, Me.lblAmps, Me.HiAmps, Me.LowAmps, Me.AmpsUnits)
            Globals.HideAlarmCtl(Globals.EDM.Cfg.Bat1_Enable Or Globals.EDM.Cfg.Bat2_Enable, Me.lblVolts, Me.HiBatt, Me.LowBatt, Me.VoltsUnits)

            ' The CHT row's visibility follows CHT_Enabled(1) only.
            Globals.HideAlarmCtl(Globals.EDM.Cfg.CHT_Enabled(1), Me.lblCHT, Me.HiCHT, Me.LowCHT, Me.CHTUnits)
            Globals.HideAlarmCtl(Globals.EDM.Cfg.FuelP_Enable, Me.lblFP, Me.HiFP, Me.LowFP, Me.FPUnits)
            Globals.HideAlarmCtl(Globals.EDM.Cfg.OilP_Enable, Me.lblOilP, Me.HiOilP, Me.LowOilP, Me.OilPUnits)
            Globals.HideAlarmCtl(Globals.EDM.Cfg.OilT_Enable, Me.lblOilT, Me.HiOilT, Me.LowOilT, Me.OilTUnits)
            Globals.HideAlarmCtl(Globals.EDM.Cfg.FuelF_Enable, Me.lblFF, Me.HiFF, Me.LowFF, Me.FFUnits)

            ' Decimal places and step size match num_decimals: whole-number steps when units_idx
            ' is above 0, tenths when it is 0.
            If Globals.EDM.Cfg.units_idx > 0 Then
                LowRem.DecimalPlaces = 0 : LowFF.DecimalPlaces = 0
                LowRem.Increment = 1 : LowFF.Increment = 1
            Else
                LowRem.DecimalPlaces = 1 : LowFF.DecimalPlaces = 1
                LowRem.Increment = 0.1F : LowFF.Increment = 0.1F
            End If
            ' All temperature captions follow the single EGT_Is_F flag, including the per-minute
            ' rate caption on CLDUnits.
            If (Globals.EDM.Cfg.EGT_Is_F) Then
                CHTUnits.Text = "°F" : CLDUnits.Text = "°F / Min" : DIFUnits.Text = "°F"
                OilTUnits.Text = "°F" : TITUnits.Text = "°F"
                CDTUnits.Text = "°F" : ITTUnits.Text = "°F"
            Else
                CHTUnits.Text = "°C" : CLDUnits.Text = "°C / Min" : DIFUnits.Text = "°C"
                OilTUnits.Text = "°C" : TITUnits.Text = "°C"
                CDTUnits.Text = "°C" : ITTUnits.Text = "°C"
            End If
            ' The remaining-fuel caption is copied from FuelUnits, while the flow caption is
            ' chosen from FuelUnitsIndex.
            RemUnits.Text = Globals.EDM.FuelUnits
            ' Index 1 gives PPH, 2 LPH, 3 KPH, and any other value, including 0 or negatives,
            ' falls to GPH.
            Select Case Globals.EDM.FuelUnitsIndex
                Case 3
                    FFUnits.Text = "KPH"
                Case 2
                    FFUnits.Text = "LPH"
                Case 1
                    FFUnits.Text = "PPH"
                Case Else
                    FFUnits.Text = "GPH"
            End Select

            ' Tested separately from TurbineMode; it changes only the panel's z-order, not its
            ' Visible setting.
            If Globals.EDM.Cfg.Turbine_EDM = True Then
                TurbineAlarms.BringToFront()
            End If
            ' Reached only when no exception was raised, so NeedSave is set only after a complete
            ' load.
            Status = "Alarm values loaded"
            NeedSave = True
        Catch ex As Exception
            Globals.DbgOut("LoadAlarm: " & ex.ToString())
            Status = "Error loading alarms page"
            System.Threading.Thread.Sleep(1000)
        End Try
        ' Cleared in both the success and the caught-exception paths.
        Me.LoadingForm = False

    End Sub

End Class
