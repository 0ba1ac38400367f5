Option Strict Off
Option Explicit On
''' <summary>
''' Default gauge set for a turbine engine monitor, the counterpart of PistonDisplay. Entries are
''' indexed by Globals.TURB_DATA, and every gauge uses its own index as data and limit index.
''' </summary>
<Serializable()> Public Class TurbineDisplay

	''' <summary>
	''' Gauges(i) is always built from Limits(i). Both arrays hold 28 entries, indexed 0 to 27.
	''' </summary>
	Public Gauges(27) As Gauge
	Public Limits(27) As LimitData
	''' <summary>
	''' Display order: turbine units use an identity map, so slot i shows Gauges(i).
	''' </summary>
	Public MappedGauges(27) As Byte

	''' <summary>
	''' Each read of Globals.EDM sits in a Try. If a read throws, a fixed fallback is used and the
	''' rest of the setup still runs. EDM is still Nothing on the first construction.
	''' Labels and units are written out here rather than read through GetLabel and GetUnits,
	''' because those answer for piston mode until a turbine configuration is loaded.
	''' The stored unit strings are GetUnits' turbine ones, except that temperatures store "DEG"
	''' as PistonDisplay does; the pages show GetUnits' deg F / deg C text.
	''' Values are stored x10 wherever dp bit 0 is set. Fuel quantities are in gallons;
	''' LoadGaugeDefault converts them to the configured fuel units.
	''' </summary>
	Private Sub init(ByVal vers As Integer)
		Dim fp_dp As Short = 1

		' Generator amps take PistonDisplay's zero floor AMPS range, battery amps its centre zero
		' range.
		Limits(0) = New LimitData(3, 0, 100, 100, 0, 0, 0)
		Limits(1) = New LimitData(4, -25, 0, 25, 25, 0, 0)
		' Same as PistonDisplay's ENDURNCE for models 930 and up (whole minutes).
		Limits(2) = New LimitData(3, 0, 45, 400, 0, 0, 0)
		Limits(3) = New LimitData(3, 0, 10, 250, 0, 0, 0)

		Try
			' Engine fuel pressure follows PistonDisplay's FUEL-P choice, range and dp together.
			If (Globals.EDM.FullVersion > 107827) Then
				Select Case Globals.EDM.Cfg.FPTransducer
					Case 3, 4, 5
						Limits(4) = New LimitData(4, 0, 50, 85, 100, 0, 0)
						fp_dp = 0
					Case Else
						Limits(4) = New LimitData(4, 0, 5, 80, 100, 0, 0)
				End Select
			Else
				Select Case Globals.EDM.Cfg.FPTransducer
					Case 3
						Limits(4) = New LimitData(4, 0, 150, 350, 400, 0, 0)
					Case 4, 5
						Limits(4) = New LimitData(4, 0, 200, 450, 500, 0, 0)
					Case Else
						Limits(4) = New LimitData(4, 0, 5, 80, 100, 0, 0)
				End Select
			End If
		Catch e As Exception
			Limits(4) = New LimitData(4, 0, 5, 80, 100, 0, 0)
			fp_dp = 1
		End Try

		Try
			' ITT has no piston counterpart. Steps of 10 (GetLimitStep); the deg F values are the
			' deg C ones put through ConvertEngineTempScale's rounding (round 5, mult 10), so a
			' scale switch gives the other set back. OIL-T takes PistonDisplay's values.
			If (Globals.EDM.Cfg.EGT_Is_F) Then
				Limits(5) = New LimitData(4, 580, 1300, 1480, 1660, 0, 0)
				Limits(12) = New LimitData(4, 100, 100, 230, 250, 0, 0)
			Else
				Limits(5) = New LimitData(4, 300, 700, 800, 900, 0, 0)
				Limits(12) = New LimitData(4, 0, 30, 110, 125, 0, 0)
			End If
		Catch e As Exception
			Limits(5) = New LimitData(4, 580, 1300, 1480, 1660, 0, 0)
			Limits(12) = New LimitData(4, 100, 100, 230, 250, 0, 0)
		End Try

		' Tanks as PistonDisplay's LEFT/RIGHT: a red low band only on firmware above 107770.
		Try
			If (Globals.EDM.FullVersion > 107770) Then
				Limits(6) = New LimitData(3, 0, 50, 375, 0, 0, 0)
				Limits(7) = New LimitData(3, 0, 50, 375, 0, 0, 0)
			Else
				Limits(6) = New LimitData(2, 0, 375, 0, 0, 0, 0)
				Limits(7) = New LimitData(2, 0, 375, 0, 0, 0, 0)
			End If
		Catch e As Exception
			Limits(6) = New LimitData(2, 0, 375, 0, 0, 0, 0)
			Limits(7) = New LimitData(2, 0, 375, 0, 0, 0, 0)
		End Try

		Limits(8) = New LimitData(2, 0, 1000, 0, 0, 0, 0)
		' Ng, Np, torque and power have no piston counterpart; they are built on their steps:
		' Ng 0.5 % and torque 0.1 % (both in tenths), Np 10 RPM, power 0.5 % (tenths).
		' Point 1 of Ng is Ng_lo_lim and the next to last point the high limit of each.
		Limits(9) = New LimitData(4, 0, 500, 1000, 1050, 0, 0)
		Limits(10) = New LimitData(3, 0, 2200, 2300, 0, 0, 0)
		Limits(11) = New LimitData(4, -50, 27, 32, 100, 0, 0)
		Limits(13) = New LimitData(6, 0, 10, 30, 80, 100, 100)
		Limits(14) = New LimitData(2, 0, 1000, 0, 0, 0, 0)
		Limits(15) = New LimitData(3, 0, 100, 750, 0, 0, 0)
		Limits(16) = New LimitData(2, 0, 1000, 0, 0, 0, 0)
		Limits(17) = New LimitData(3, 0, 100, 1000, 0, 0, 0)
		Limits(18) = New LimitData(3, 0, 1000, 1100, 0, 0, 0)
		Limits(19) = New LimitData(2, 0, 1000, 0, 0, 0, 0)
		Limits(20) = New LimitData(5, 240, 240, 260, 300, 300, 0)
		Limits(21) = New LimitData(5, 240, 240, 260, 300, 300, 0)

		' Colours follow the PistonDisplay equivalent. A required low alarm (LowLimitRequired) has
		' a red band 0 and a required high alarm (HighLimitRequired) a red top band.
		Gauges(0) = New Gauge(TURB_DATA.AMPS1_IDX, TURB_DATA.AMPS1_IDX, Limits(0), AMPS1_LABEL, 24, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "AMP")
		Gauges(1) = New Gauge(TURB_DATA.AMPS2_IDX, TURB_DATA.AMPS2_IDX, Limits(1), AMPS2_LABEL, 20, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "AMP")
		Gauges(2) = New Gauge(TURB_DATA.FUEL_END_IDX, TURB_DATA.FUEL_END_IDX, Limits(2), END_LABEL, 0, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "MIN")
		Gauges(3) = New Gauge(TURB_DATA.FUEL_FLOW_IDX, TURB_DATA.FUEL_FLOW_IDX, Limits(3), FF_LABEL, 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GPH")
		Gauges(4) = New Gauge(TURB_DATA.FUEL_PRES_IDX, TURB_DATA.FUEL_PRES_IDX, Limits(4), ENG_FP_LABEL, fp_dp, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "PSI")
		Gauges(5) = New Gauge(TURB_DATA.ITT_IDX, TURB_DATA.ITT_IDX, Limits(5), ITT_LABEL, 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
		If Limits(6).RangeCnt > 2 Then
			Gauges(6) = New Gauge(TURB_DATA.LVL_LFT_IDX, TURB_DATA.LVL_LFT_IDX, Limits(6), LTANK_LABEL, 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
			Gauges(7) = New Gauge(TURB_DATA.LVL_RHT_IDX, TURB_DATA.LVL_RHT_IDX, Limits(7), RTANK_LABEL, 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		Else
			Gauges(6) = New Gauge(TURB_DATA.LVL_LFT_IDX, TURB_DATA.LVL_LFT_IDX, Limits(6), LTANK_LABEL, 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
			Gauges(7) = New Gauge(TURB_DATA.LVL_RHT_IDX, TURB_DATA.LVL_RHT_IDX, Limits(7), RTANK_LABEL, 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		End If
		' &H9 (zero floor, tenths) is what EDM9xx writes to this gauge on a fuel unit change.
		Gauges(8) = New Gauge(TURB_DATA.MPG_IDX, TURB_DATA.MPG_IDX, Limits(8), MPG_LABEL, &H9, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "MPG")
		Gauges(9) = New Gauge(TURB_DATA.Ng_IDX, TURB_DATA.Ng_IDX, Limits(9), Ng_LABEL, 1, "YELLOW", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "%")
		Gauges(10) = New Gauge(TURB_DATA.Np_IDX, TURB_DATA.Np_IDX, Limits(10), Np_LABEL, 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "RPM")
		' As PistonDisplay's OAT: the AIRTEMP flag only for versions above 105.
		If (vers > 105) Then
			Gauges(11) = New Gauge(TURB_DATA.OAT_IDX, TURB_DATA.OAT_IDX, Limits(11), OAT_LABEL, 128, "GREEN", "GREEN", "GREEN", "CLEAR", "CLEAR", "WHITE", "DEG")
		Else
			Gauges(11) = New Gauge(TURB_DATA.OAT_IDX, TURB_DATA.OAT_IDX, Limits(11), OAT_LABEL, 0, "GREEN", "GREEN", "GREEN", "CLEAR", "CLEAR", "WHITE", "DEG")
		End If
		Gauges(12) = New Gauge(TURB_DATA.OILT_IDX, TURB_DATA.OILT_IDX, Limits(12), OILT_LABEL, 0, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
		Gauges(13) = New Gauge(TURB_DATA.OILP_IDX, TURB_DATA.OILP_IDX, Limits(13), OILP_LABEL, 0, "RED", "YELLOW", "GREEN", "YELLOW", "RED", "WHITE", "PSI")
		Gauges(14) = New Gauge(TURB_DATA.PCT_POWER_IDX, TURB_DATA.PCT_POWER_IDX, Limits(14), POWER_LABEL, 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "%")
		Gauges(15) = New Gauge(TURB_DATA.FUEL_REM_IDX, TURB_DATA.FUEL_REM_IDX, Limits(15), REM_LABEL, 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		Gauges(16) = New Gauge(TURB_DATA.FUEL_REQ_IDX, TURB_DATA.FUEL_REQ_IDX, Limits(16), REQ_LABEL, 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		Gauges(17) = New Gauge(TURB_DATA.FUEL_RES_IDX, TURB_DATA.FUEL_RES_IDX, Limits(17), RES_LABEL, 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		Gauges(18) = New Gauge(TURB_DATA.TORQUE_IDX, TURB_DATA.TORQUE_IDX, Limits(18), TORQUE_LABEL, 1, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "%")
		Gauges(19) = New Gauge(TURB_DATA.FUEL_USED_IDX, TURB_DATA.FUEL_USED_IDX, Limits(19), USD_LABEL, 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		Gauges(20) = New Gauge(TURB_DATA.BATT1_IDX, TURB_DATA.BATT1_IDX, Limits(20), BATT1_LABEL, 1, "RED", "YELLOW", "GREEN", "RED", "CLEAR", "WHITE", "VDC")
		Gauges(21) = New Gauge(TURB_DATA.BATT2_IDX, TURB_DATA.BATT2_IDX, Limits(21), BATT2_LABEL, 1, "RED", "YELLOW", "GREEN", "RED", "CLEAR", "WHITE", "VDC")

		' Spares: own index as data and limit index, one band from 0 to 100, labels as GetLabel.
		Dim i As Integer
		For i = TURB_DATA.SPARE1_IDX To TURB_DATA.SPARE6_IDX
			Limits(i) = New LimitData(2, 0, 100, 0, 0, 0, 0)
			Gauges(i) = New Gauge(CByte(i), CByte(i), Limits(i), "SPARE" & (i - TURB_DATA.SPARE1_IDX + 1), 0, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "")
		Next

		'FILL DISPLAY
		For i = 0 To 27
			MappedGauges(i) = CByte(i)
		Next

	End Sub


	''' <summary>
	''' Same as passing 105.
	''' </summary>
	Public Sub New()
		init(105)
	End Sub

	Public Sub New(ByVal edm_version As Integer)
		init(edm_version)
	End Sub
End Class
