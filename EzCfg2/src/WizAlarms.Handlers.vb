' Event handlers for the alarm-limit up/down controls on the WizAlarms panel, keeping each
' control, the device limit table in EDM and the matching EDM.Cfg field in step. Each handler
' returns at once while LoadingForm is set. A locked control is refilled through LoadAlarmCtl from
' EDM.GetHighLimit or EDM.GetLowLimit, with Not OnDisplay of a display slot and a Cfg primary
' flag. An unlocked control's value is written through SetHighLimit or SetLowLimit and into a Cfg
' field. TurbineMode chooses between TURB_DATA and MFD_MAP_IDX indexes, and several values are
' scaled by 10 between the screen and storage.
Imports EDMLink.RR.RRCname
Imports WizardPanel.TELVERIACtlClass
Imports WizardPanel.JTextCtlType

Partial Public Class WizAlarms
    Inherits WizardPanel.WizardPanel

    ''' <summary>
    ''' Locked means the field shows the device's built-in limit. Unlocked means the entered
    ''' value is written into EDM.Cfg and into the gauge limit that LoadAlarms shows.
    ''' </summary>
    Private Function CtlLocked(ByVal ctl As WizardPanel.TELVERIA_UpDownCtl) As Boolean
        ' Only reads the control's Locked property; every handler below uses it to choose between
        ' refilling the control from EDM and writing the entered value out.
        Return ctl.Locked
    End Function

    '*********************************************************************************
    ' HI AMPS
    '*********************************************************************************
    Private Sub HiAmps_ValueChanged() Handles HiAmps.Changed
        ' Any exception ends the handler with nothing shown, and whatever steps ran before it stay
        ' applied.
        Try
            ' LoadingForm is the shared re-entry guard: while it is True every handler here
            ' returns at this first line, so values set on a control during a load are not written
            ' back into EDM.
            If LoadingForm Then Exit Sub
            If CtlLocked(HiAmps) Then
                ' LoadingForm is raised around the refill so that any Changed event raised while
                ' LoadAlarmCtl sets the control returns early instead of treating the refilled
                ' value as user input.
                LoadingForm = True
                If TurbineMode() Then
                    ' The limit comes from the turbine AMPS1_IDX entry, but the display slot
                    ' passed is AMPS_MAP_IDX in both modes.
                    LoadAlarmCtl(HiAmps, EDM.GetHighLimit(TURB_DATA.AMPS1_IDX), Not OnDisplay(MFD_MAP_IDX.AMPS_MAP_IDX), EDM.Cfg.AMP1_Primary)
                Else
                    LoadAlarmCtl(HiAmps, EDM.GetHighLimit(MFD_MAP_IDX.AMPS_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.AMPS_MAP_IDX), EDM.Cfg.AMP1_Primary)
                End If
                LoadingForm = False
            Else
                ' IIf picks the turbine or piston index; amps are stored unscaled, so the control
                ' value goes to the device as is.
                EDM.SetHighLimit(IIf(TurbineMode(), TURB_DATA.AMPS1_IDX, MFD_MAP_IDX.AMPS_MAP_IDX), HiAmps.Value)
                ' amp_lim is given the same value as the device limit, so both copies agree after
                ' each edit.
                EDM.Cfg.amp_lim = HiAmps.Value
            End If
        Catch ex As Exception
        End Try
    End Sub
    '*********************************************************************************
    ' HI BATT
    '*********************************************************************************
    Private Sub HiBatt_ValueChanged() Handles HiBatt.Changed
        ' Same locked/unlocked pattern as HiAmps, with battery voltage held in tenths on the
        ' device.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiBatt) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' In turbine mode the battery limit is TURB_DATA 20, the number of the piston
                    ' TIT display slot.
                    LoadAlarmCtl(HiBatt, EDM.GetHighLimit(TURB_DATA.BATT1_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.TIT_MAP_IDX), EDM.Cfg.BUS1_Hi_Primary)
                Else
                    ' The stored limit is divided by 10 for display, so a stored 155 shows as
                    ' 15.5.
                    LoadAlarmCtl(HiBatt, EDM.GetHighLimit(MFD_MAP_IDX.BAT_MAP_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.BAT_MAP_IDX), EDM.Cfg.BUS1_Hi_Primary)
                End If
                LoadingForm = False
            Else
                ' The entered value is multiplied back by 10 before storing, so 15.5 is written as
                ' 155 to both the device limit and bat_hi.
                EDM.SetHighLimit(IIf(TurbineMode(), TURB_DATA.BATT1_IDX, MFD_MAP_IDX.BAT_MAP_IDX), HiBatt.Value * 10)
                EDM.Cfg.bat_hi = HiBatt.Value * 10
            End If
        Catch ex As Exception

        End Try
    End Sub
    '*********************************************************************************
    ' LOW BATT
    '*********************************************************************************
    Private Sub LowBatt_ValueChanged() Handles LowBatt.Changed
        ' Mirrors HiBatt but works on the low limit and bat_lo, with the same factor of 10.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(LowBatt) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' In turbine mode this reads the turbine battery low limit, mirroring HiBatt.
                    LoadAlarmCtl(LowBatt, EDM.GetLowLimit(TURB_DATA.BATT1_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.TIT_MAP_IDX), EDM.Cfg.BUS1_Lo_Primary)
                Else
                    ' A stored low limit of 120 shows as 12.0.
                    LoadAlarmCtl(LowBatt, EDM.GetLowLimit(MFD_MAP_IDX.BAT_MAP_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.BAT_MAP_IDX), EDM.Cfg.BUS1_Lo_Primary)
                End If
                LoadingForm = False
            Else
                ' The low limit and bat_lo both get the value times 10, so 12.0 is stored as 120.
                EDM.SetLowLimit(IIf(TurbineMode(), TURB_DATA.BATT1_IDX, MFD_MAP_IDX.BAT_MAP_IDX), LowBatt.Value * 10)
                EDM.Cfg.bat_lo = LowBatt.Value * 10
            End If
        Catch ex As Exception

        End Try
    End Sub
    '*********************************************************************************
    ' HI CHT
    '*********************************************************************************
    Private Sub HiCHT_ValueChanged() Handles HiCHT.Changed
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiCHT) Then
                LoadingForm = True
                ' The third argument is always False here, whatever OnDisplay reports for the CHT
                ' slot.
                LoadAlarmCtl(HiCHT, EDM.GetHighLimit(MFD_MAP_IDX.CHT_MAP_IDX), False, EDM.Cfg.CHT_Primary)
                LoadingForm = False
            Else
                ' The unlocked path writes only EDM.Cfg.hi_cht; no SetHighLimit call is made for
                ' CHT.
                EDM.Cfg.hi_cht = HiCHT.Value
            End If
        Catch ex As Exception
        End Try
    End Sub
    '*********************************************************************************
    ' HI CLD
    '*********************************************************************************
    Private Sub HiCLD_ValueChanged() Handles HiCLD.Changed
        ' CLD has no turbine branch and always uses the piston CLD index.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiCLD) Then
                LoadingForm = True
                ' Refills from the CLD high limit; CLD_Primary is the primary flag.
                LoadAlarmCtl(HiCLD, EDM.GetHighLimit(MFD_MAP_IDX.CLD_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.CLD_MAP_IDX), EDM.Cfg.CLD_Primary)
                LoadingForm = False
            Else
                ' The device limit and hi_cld get the same unscaled value.
                EDM.SetHighLimit(MFD_MAP_IDX.CLD_MAP_IDX, HiCLD.Value)
                EDM.Cfg.hi_cld = HiCLD.Value
            End If
        Catch ex As Exception
        End Try
    End Sub
    '*********************************************************************************
    ' HI DIF
    '*********************************************************************************
    Private Sub HiDif_ValueChanged() Handles HiDif.Changed
        ' The EGT difference alarm uses the piston DIF index in both modes.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiDif) Then
                LoadingForm = True
                ' Refills from the DIF high limit, unscaled.
                LoadAlarmCtl(HiDif, EDM.GetHighLimit(MFD_MAP_IDX.DIF_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.DIF_MAP_IDX), EDM.Cfg.DIF_Primary)
                LoadingForm = False
            Else
                ' The device limit and egt_dif receive the same value.
                EDM.SetHighLimit(MFD_MAP_IDX.DIF_MAP_IDX, HiDif.Value)
                EDM.Cfg.egt_dif = HiDif.Value
            End If
        Catch ex As Exception
        End Try
    End Sub

    '*********************************************************************************
    ' LOW EGT
    '*********************************************************************************
    Private Sub LowEnd_ValueChanged() Handles LowEnd.Changed
        ' The low endurance alarm uses TURB_DATA.FUEL_END_IDX in turbine mode and END_MAP_IDX
        ' otherwise.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(LowEnd) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' The turbine limit is read first so that the zero-or-less fallback can be
                    ' chosen before LoadAlarmCtl is called.
                    Dim val = EDM.GetLowLimit(TURB_DATA.FUEL_END_IDX)
                    ' A turbine endurance low limit of zero or less is treated as unset, and the
                    ' configured low_end is shown instead. For example, a limit of 0 with
                    ' low_end 300 shows 300.
                    LoadAlarmCtl(LowEnd, IIf(val > 0, val, EDM.Cfg.low_end), Not OnDisplay(MFD_MAP_IDX.CDT_MAP_IDX), EDM.Cfg.MIN_Primary)
                Else
                    ' Piston mode uses the END low limit and END display slot. Turbine mode
                    ' uses its own endurance index (2, the piston CDT number) instead.
                    LoadAlarmCtl(LowEnd, EDM.GetLowLimit(MFD_MAP_IDX.END_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.END_MAP_IDX), EDM.Cfg.MIN_Primary)
                End If
                ' After LoadAlarmCtl, the control value is overwritten with Cfg.low_end, so in
                ' both modes the field ends up showing low_end. LoadingForm is still True, so this
                ' assignment does not write back.
                LowEnd.Value = EDM.Cfg.low_end
                LoadingForm = False
            Else
                ' The entered value goes unscaled to the mode's endurance low limit and to
                ' low_end, so later reloads show it.
                EDM.SetLowLimit(IIf(TurbineMode(), TURB_DATA.FUEL_END_IDX, MFD_MAP_IDX.END_MAP_IDX), LowEnd.Value)
                EDM.Cfg.low_end = LowEnd.Value
            End If
        Catch ex As Exception
        End Try
    End Sub

    '*********************************************************************************
    ' LOW REM
    '*********************************************************************************
    Private Sub LowRem_ValueChanged() Handles LowRem.Changed
        ' The low fuel remaining alarm scales by the units setting.
        Try
            If LoadingForm Then Exit Sub
            ' A units index of 0 gives a scale of 10; any index above 0 gives 1. For example, a
            ' stored 250 shows as 25 with index 0 and as 250 with index 1.
            Dim sf As Integer = IIf(EDM.Cfg.units_idx > 0, 1, 10)
            If CtlLocked(LowRem) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' Turbine fuel remaining is index 15 (the piston OAT number) and piston
                    ' fuel remaining is 18. Both are divided by the same units scale.
                    LoadAlarmCtl(LowRem, EDM.GetLowLimit(TURB_DATA.FUEL_REM_IDX) / sf, Not OnDisplay(MFD_MAP_IDX.OAT_MAP_IDX), EDM.Cfg.REM_Primary)
                Else
                    ' The piston REM low limit is divided by the same scale as the turbine path.
                    LoadAlarmCtl(LowRem, EDM.GetLowLimit(MFD_MAP_IDX.REM_MAP_IDX) / sf, Not OnDisplay(MFD_MAP_IDX.REM_MAP_IDX), EDM.Cfg.REM_Primary)
                End If
                LoadingForm = False
            Else
                ' Entering 25 with units index 0 stores 250 in the device limit and in low_rem.
                EDM.SetLowLimit(IIf(TurbineMode(), TURB_DATA.FUEL_REM_IDX, MFD_MAP_IDX.REM_MAP_IDX), LowRem.Value * sf)
                EDM.Cfg.low_rem = LowRem.Value * sf
            End If
        Catch ex As Exception

        End Try
    End Sub


    '*********************************************************************************
    ' HI FP
    '*********************************************************************************
    Private Sub HiFP_ValueChanged() Handles HiFP.Changed
        ' High fuel pressure uses a scale chosen from the transducer type and the device version.
        Try
            If LoadingForm Then Exit Sub
            ' A transducer code above 2 gives a scale of 1; codes 0 to 2 give 10.
            Dim sf As Integer = IIf(EDM.Cfg.FPTransducer > 2, 1, 10)
            ' Below FullVersion 107828 the scale is forced to 10, whatever the transducer code.
            If EDM.FullVersion < 107828 Then
                sf = 10
            End If
            If CtlLocked(HiFP) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' In turbine mode the fuel pressure limit is index 4, the number of the
                    ' piston CLD display slot. The transducer scale is not applied on this path.
                    LoadAlarmCtl(HiFP, EDM.GetHighLimit(TURB_DATA.FUEL_PRES_IDX), Not OnDisplay(MFD_MAP_IDX.CLD_MAP_IDX), EDM.Cfg.FP_HI_Primary)
                Else
                    ' In piston mode the stored limit is divided by the scale, so 300 shows as
                    ' 30.0 when the scale is 10.
                    LoadAlarmCtl(HiFP, EDM.GetHighLimit(MFD_MAP_IDX.FUELP_MAP_IDX) / sf, Not OnDisplay(MFD_MAP_IDX.FUELP_MAP_IDX), EDM.Cfg.FP_HI_Primary)
                End If
                LoadingForm = False
            Else
                ' The write path multiplies by the scale in both modes, so 30.0 is stored as 300
                ' when the scale is 10, in the device limit and in fp_hi alike.
                EDM.SetHighLimit(IIf(TurbineMode(), TURB_DATA.FUEL_PRES_IDX, MFD_MAP_IDX.FUELP_MAP_IDX), HiFP.Value * sf)
                EDM.Cfg.fp_hi = HiFP.Value * sf
            End If
        Catch ex As Exception

        End Try
    End Sub


    '*********************************************************************************
    ' LOW FP
    '*********************************************************************************
    Private Sub LowFP_ValueChanged() Handles LowFP.Changed
        ' Low fuel pressure uses the same scale rules as HiFP.
        Try
            If LoadingForm Then Exit Sub
            ' The scale is 1 for transducer codes above 2 and 10 otherwise.
            Dim sf As Integer = IIf(EDM.Cfg.FPTransducer > 2, 1, 10)
            ' The same version threshold as HiFP forces the scale to 10.
            If EDM.FullVersion < 107828 Then
                sf = 10
            End If
            If CtlLocked(LowFP) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' In turbine mode this reads the turbine fuel pressure low limit, with no
                    ' transducer scale, as HiFP does.
                    LoadAlarmCtl(LowFP, EDM.GetLowLimit(TURB_DATA.FUEL_PRES_IDX), Not OnDisplay(MFD_MAP_IDX.CLD_MAP_IDX), EDM.Cfg.FP_LO_Primary)
                Else
                    ' In piston mode the low limit is divided by the scale for display.
                    LoadAlarmCtl(LowFP, EDM.GetLowLimit(MFD_MAP_IDX.FUELP_MAP_IDX) / sf, Not OnDisplay(MFD_MAP_IDX.FUELP_MAP_IDX), EDM.Cfg.FP_LO_Primary)
                End If
                LoadingForm = False
            Else
                ' The value times the scale goes to the low limit in both modes and to fp_lo.
                EDM.SetLowLimit(IIf(TurbineMode(), TURB_DATA.FUEL_PRES_IDX, MFD_MAP_IDX.FUELP_MAP_IDX), LowFP.Value * sf)
                EDM.Cfg.fp_lo = LowFP.Value * sf
            End If
        Catch ex As Exception

        End Try
    End Sub


    '*********************************************************************************
    ' LOW FF
    '*********************************************************************************
    Private Sub LowFF_ValueChanged() Handles LowFF.Changed
        ' The low fuel flow alarm uses the units scale.
        Try
            ' Units index 0 gives a scale of 10 and any other index gives 1, as in LowRem.
            Dim sf As Integer = 10
            ' The scale is worked out before the LoadingForm check, so it is computed even when
            ' the handler then exits.
            If EDM.Cfg.units_idx > 0 Then sf = 1
            If LoadingForm Then Exit Sub
            If CtlLocked(LowFF) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' In turbine mode fuel flow is index 3, the number of the piston CHT display
                    ' slot.
                    LoadAlarmCtl(LowFF, EDM.GetLowLimit(TURB_DATA.FUEL_FLOW_IDX) / sf, Not OnDisplay(MFD_MAP_IDX.CHT_MAP_IDX), EDM.Cfg.FFLW_Primary)
                Else
                    ' The piston FF low limit is divided by the scale; with units index 0 a stored
                    ' 80 shows as 8.0.
                    LoadAlarmCtl(LowFF, EDM.GetLowLimit(MFD_MAP_IDX.FF_MAP_IDX) / sf, Not OnDisplay(MFD_MAP_IDX.FF_MAP_IDX), EDM.Cfg.FFLW_Primary)
                End If
                LoadingForm = False
            Else
                ' The value times the scale goes to the mode's fuel flow low limit and to ff_lo,
                ' so 8.0 is stored as 80 with units index 0.
                EDM.SetLowLimit(IIf(TurbineMode(), TURB_DATA.FUEL_FLOW_IDX, MFD_MAP_IDX.FF_MAP_IDX), LowFF.Value * sf)
                EDM.Cfg.ff_lo = LowFF.Value * sf
            End If
        Catch ex As Exception

        End Try
    End Sub

    '*********************************************************************************
    ' HI CDT
    '*********************************************************************************
    Private Sub HiCDT_ValueChanged() Handles HiCDT.Changed
        ' The CDT high alarm has no turbine branch and always uses the CDT index.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiCDT) Then
                LoadingForm = True
                ' Refills from the CDT high limit, unscaled.
                LoadAlarmCtl(HiCDT, EDM.GetHighLimit(MFD_MAP_IDX.CDT_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.CDT_MAP_IDX), EDM.Cfg.CDT_Primary)
                LoadingForm = False
            Else
                ' The device limit and cdt_limit get the same value.
                EDM.SetHighLimit(MFD_MAP_IDX.CDT_MAP_IDX, HiCDT.Value)
                EDM.Cfg.cdt_limit = HiCDT.Value
            End If
        Catch ex As Exception
        End Try
    End Sub
    '*********************************************************************************
    ' HI MAP
    '*********************************************************************************
    Private Sub HiMAP_ValueChanged() Handles HiMAP.Changed
        ' Manifold pressure is held in tenths on the device and in Cfg.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiMAP) Then
                LoadingForm = True
                ' A stored 295 shows as 29.5.
                LoadAlarmCtl(HiMAP, EDM.GetHighLimit(MFD_MAP_IDX.MAP_MAP_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.MAP_MAP_IDX), EDM.Cfg.MAP_Primary)
                LoadingForm = False
            Else
                ' 29.5 entered is stored as 295 in the MAP high limit and map_lim.
                EDM.SetHighLimit(MFD_MAP_IDX.MAP_MAP_IDX, HiMAP.Value * 10)
                EDM.Cfg.map_lim = HiMAP.Value * 10
            End If
        Catch ex As Exception
        End Try
    End Sub
    '*********************************************************************************
    ' LOW MAP
    '*********************************************************************************
    Private Sub LoMAP_ValueChanged() Handles LowMAP.Changed
        ' The low MAP alarm shares the MAP index and MAP_Primary flag with HiMAP but works on the
        ' low limit.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(LowMAP) Then
                LoadingForm = True
                ' The low limit is divided by 10, so 150 shows as 15.0.
                LoadAlarmCtl(LowMAP, EDM.GetLowLimit(MFD_MAP_IDX.MAP_MAP_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.MAP_MAP_IDX), EDM.Cfg.MAP_Primary)
                LoadingForm = False
            Else
                ' The value times 10 goes to the MAP low limit and map_low_lim.
                EDM.SetLowLimit(MFD_MAP_IDX.MAP_MAP_IDX, LowMAP.Value * 10)
                EDM.Cfg.map_low_lim = LowMAP.Value * 10
            End If
        Catch ex As Exception

        End Try
    End Sub
    '*********************************************************************************
    ' HI OIL T
    '*********************************************************************************
    Private Sub HiOilT_ValueChanged() Handles HiOilT.Changed
        ' High oil temperature switches its index by mode, as the following branch shows.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiOilT) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' Turbine mode uses the OILT_IDX limit with the LTL display slot. Piston
                    ' mode uses OIL_MAP_IDX for both.
                    LoadAlarmCtl(HiOilT, EDM.GetHighLimit(TURB_DATA.OILT_IDX), Not OnDisplay(MFD_MAP_IDX.LTL_MAP_IDX), EDM.Cfg.OILT_Hi_Primary)
                Else
                    ' Piston mode refills from the OIL_MAP_IDX high limit.
                    LoadAlarmCtl(HiOilT, EDM.GetHighLimit(MFD_MAP_IDX.OIL_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.OIL_MAP_IDX), EDM.Cfg.OILT_Hi_Primary)
                End If
                ' The control value is then set to Cfg.oilt_hi, so the field shows oilt_hi in both
                ' modes, not the value LoadAlarmCtl loaded.
                HiOilT.Value = EDM.Cfg.oilt_hi
                LoadingForm = False
            Else
                ' The unscaled value goes to the mode's oil temperature high limit and to oilt_hi.
                EDM.SetHighLimit(IIf(TurbineMode(), TURB_DATA.OILT_IDX, MFD_MAP_IDX.OIL_MAP_IDX), HiOilT.Value)
                EDM.Cfg.oilt_hi = HiOilT.Value
            End If
        Catch ex As Exception
        End Try
    End Sub
    '*********************************************************************************
    ' LOW OIL T
    '*********************************************************************************
    Private Sub LowOilT_ValueChanged() Handles LowOilT.Changed
        ' Low oil temperature uses the same indexes and display slots as HiOilT, but the low
        ' limit.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(LowOilT) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' The turbine OILT_IDX low limit is shown with the LTL display slot.
                    LoadAlarmCtl(LowOilT, EDM.GetLowLimit(TURB_DATA.OILT_IDX), Not OnDisplay(MFD_MAP_IDX.LTL_MAP_IDX), EDM.Cfg.OILT_Lo_Primary)
                Else
                    LoadAlarmCtl(LowOilT, EDM.GetLowLimit(MFD_MAP_IDX.OIL_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.OIL_MAP_IDX), EDM.Cfg.OILT_Lo_Primary)
                End If
                LoadingForm = False
            Else
                ' The unscaled value goes to the low limit and oilt_lo.
                EDM.SetLowLimit(IIf(TurbineMode(), TURB_DATA.OILT_IDX, MFD_MAP_IDX.OIL_MAP_IDX), LowOilT.Value)
                EDM.Cfg.oilt_lo = LowOilT.Value
            End If
        Catch ex As Exception
            ' Unlike most handlers here, this one prints the exception to the debug output before
            ' continuing.
            Debug.Print(ex.ToString)
        End Try
    End Sub
    '*********************************************************************************
    ' HI OIL P
    '*********************************************************************************
    Private Sub HiOilP_ValueChanged() Handles HiOilP.Changed
        ' High oil pressure: turbine and piston modes use different limit indexes and display
        ' slots.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiOilP) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' Turbine mode uses the OILP_IDX limit and RTL display slot. Piston mode
                    ' uses OILP_MAP_IDX for both.
                    LoadAlarmCtl(HiOilP, EDM.GetHighLimit(TURB_DATA.OILP_IDX), Not OnDisplay(MFD_MAP_IDX.RTL_MAP_IDX), EDM.Cfg.OILP_Hi_Primary)
                Else
                    ' Piston mode refills from the OILP_MAP_IDX high limit, unscaled.
                    LoadAlarmCtl(HiOilP, EDM.GetHighLimit(MFD_MAP_IDX.OILP_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.OILP_MAP_IDX), EDM.Cfg.OILP_Hi_Primary)
                End If
                LoadingForm = False
            Else
                ' The value goes unscaled to the mode's oil pressure high limit and to oilp_hi.
                EDM.SetHighLimit(IIf(TurbineMode(), TURB_DATA.OILP_IDX, MFD_MAP_IDX.OILP_MAP_IDX), HiOilP.Value)
                EDM.Cfg.oilp_hi = HiOilP.Value
            End If
        Catch ex As Exception
            ' The exception text is printed to the debug output only; the handler then returns
            ' normally.
            Debug.Print(ex.ToString)
        End Try
    End Sub
    '*********************************************************************************
    ' LOW OIL P
    '*********************************************************************************
    Private Sub LowOilP_ValueChanged() Handles LowOilP.Changed
        ' Low oil pressure uses the same indexes and display slots as HiOilP.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(LowOilP) Then
                LoadingForm = True
                If TurbineMode() Then
                    ' The turbine OILP_IDX low limit is shown with the RTL display slot.
                    LoadAlarmCtl(LowOilP, EDM.GetLowLimit(TURB_DATA.OILP_IDX), Not OnDisplay(MFD_MAP_IDX.RTL_MAP_IDX), EDM.Cfg.OILP_Lo_Primary)
                Else
                    LoadAlarmCtl(LowOilP, EDM.GetLowLimit(MFD_MAP_IDX.OILP_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.OILP_MAP_IDX), EDM.Cfg.OILP_Lo_Primary)
                End If
                LoadingForm = False
            Else
                ' The value goes unscaled to the low limit and to oilp_lo.
                EDM.SetLowLimit(IIf(TurbineMode(), TURB_DATA.OILP_IDX, MFD_MAP_IDX.OILP_MAP_IDX), LowOilP.Value)
                EDM.Cfg.oilp_lo = LowOilP.Value
            End If
        Catch ex As Exception

        End Try
    End Sub

    '*********************************************************************************
    ' HI RPM
    '*********************************************************************************
    Private Sub HiRPM_ValueChanged() Handles HiRPM.Changed
        ' The RPM high alarm always uses the piston RPM index, with no mode switch.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiRPM) Then
                LoadingForm = True
                ' Refills from the RPM high limit, unscaled.
                LoadAlarmCtl(HiRPM, EDM.GetHighLimit(MFD_MAP_IDX.RPM_MAP_IDX), Not OnDisplay(MFD_MAP_IDX.RPM_MAP_IDX), EDM.Cfg.RPM_Primary)
                LoadingForm = False
            Else
                ' The device limit and rpm_lim receive the same value.
                EDM.SetHighLimit(MFD_MAP_IDX.RPM_MAP_IDX, HiRPM.Value)
                EDM.Cfg.rpm_lim = HiRPM.Value
            End If
        Catch ex As Exception

        End Try
    End Sub

    '*********************************************************************************
    ' HI TIT
    '*********************************************************************************
    Private Sub HiTIT_ValueChanged() Handles HiTIT.Changed
        ' HiTIT follows the HiCHT pattern.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiTIT) Then
                LoadingForm = True
                ' The third argument is always False, not taken from OnDisplay.
                LoadAlarmCtl(HiTIT, EDM.GetHighLimit(MFD_MAP_IDX.TIT_MAP_IDX), False, EDM.Cfg.TIT1_Primary)
                LoadingForm = False
            Else
                ' Only Cfg.hi_tit is written; no device limit is set for TIT.
                EDM.Cfg.hi_tit = HiTIT.Value
            End If
        Catch ex As Exception

        End Try
    End Sub
    '*********************************************************************************
    ' HI ITT
    '*********************************************************************************
    Private Sub HiITT_ValueChanged() Handles HiITT.Changed
        ' ITT always uses the turbine index, whatever TurbineMode returns.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiITT) Then
                LoadingForm = True
                ' ITT is turbine index 5, the number of the piston DIF display slot.
                LoadAlarmCtl(HiITT, EDM.GetHighLimit(TURB_DATA.ITT_IDX), Not OnDisplay(MFD_MAP_IDX.DIF_MAP_IDX), EDM.Cfg.ITT_Primary)
                LoadingForm = False
            Else
                ' The value goes unscaled to the ITT high limit and to ITT_lim.
                EDM.SetHighLimit(TURB_DATA.ITT_IDX, HiITT.Value)
                EDM.Cfg.ITT_lim = HiITT.Value
            End If
        Catch ex As Exception

        End Try
    End Sub
    '*********************************************************************************
    ' HI TORQUE
    '*********************************************************************************
    Private Sub HiTorque_ValueChanged() Handles HiTorque.Changed
        ' Torque is always read and written through the turbine index, with no mode check.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiTorque) Then
                LoadingForm = True
                ' The device torque limit is held in tenths: divided by 10 for display and
                ' multiplied back when stored. It uses the REM display slot.
                LoadAlarmCtl(HiTorque, EDM.GetHighLimit(TURB_DATA.TORQUE_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.REM_MAP_IDX), EDM.Cfg.TORQ_Primary)
                LoadingForm = False
            Else
                ' 120.5 entered is stored as 1205 in the device limit and in Torque_lim.
                EDM.SetHighLimit(TURB_DATA.TORQUE_IDX, HiTorque.Value * 10)
                EDM.Cfg.Torque_lim = HiTorque.Value * 10
            End If
        Catch ex As Exception

        End Try
    End Sub

    '*********************************************************************************
    ' HI NG
    '*********************************************************************************
    Private Sub HiNg_ValueChanged() Handles HiNg.Changed
        ' The high gas generator speed alarm always uses the turbine Ng index.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiNg) Then
                LoadingForm = True
                ' NG limits are held in tenths, as torque is, and use the HCHT display slot.
                LoadAlarmCtl(HiNg, EDM.GetHighLimit(TURB_DATA.Ng_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.HCHT_MAP_IDX), EDM.Cfg.Ng_Primary)
                LoadingForm = False
            Else
                ' The value times 10 is stored, so 101.5 becomes 1015 in the device limit and in
                ' Ng_hi_lim.
                EDM.SetHighLimit(TURB_DATA.Ng_IDX, HiNg.Value * 10)
                EDM.Cfg.Ng_hi_lim = HiNg.Value * 10
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Low counterpart of HiNg: same index, same display slot and same Ng_Primary flag, but the low
    ''' limit and Ng_lo_lim.
    ''' </summary>
    Private Sub LoNg_ValueChanged() Handles LowNg.Changed
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(LowNg) Then
                LoadingForm = True
                ' A stored low limit of 500 shows as 50.0.
                LoadAlarmCtl(LowNg, EDM.GetLowLimit(TURB_DATA.Ng_IDX) / 10, Not OnDisplay(MFD_MAP_IDX.HCHT_MAP_IDX), EDM.Cfg.Ng_Primary)
                LoadingForm = False
            Else
                ' 50.0 entered is stored as 500 in the device low limit and in Ng_lo_lim.
                EDM.SetLowLimit(TURB_DATA.Ng_IDX, LowNg.Value * 10)
                EDM.Cfg.Ng_lo_lim = LowNg.Value * 10
            End If
        Catch ex As Exception
        End Try
    End Sub
    '*********************************************************************************
    ' HI NP
    '*********************************************************************************
    Private Sub HiNp_ValueChanged() Handles HiNp.Changed
        ' The Np high alarm always uses the turbine Np index and is not scaled.
        Try
            If LoadingForm Then Exit Sub
            If CtlLocked(HiNp) Then
                LoadingForm = True
                ' The HP display slot gives the third argument.
                LoadAlarmCtl(HiNp, EDM.GetHighLimit(TURB_DATA.Np_IDX), Not OnDisplay(MFD_MAP_IDX.HP_MAP_IDX), EDM.Cfg.Np_Primary)
                LoadingForm = False
            Else
                ' The device limit and Np_lim receive the same unscaled value.
                EDM.SetHighLimit(TURB_DATA.Np_IDX, HiNp.Value)
                EDM.Cfg.Np_lim = HiNp.Value
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
