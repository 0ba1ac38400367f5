' Builds the default gauge set for a piston-engine display. The set has 28 gauges, each paired
' with a limits record, plus a 15-slot list of which gauges the display shows. The single init
' routine does all the work and both constructors call it. init first fills Limits, then builds
' each Gauge from the matching Limits entry, then fills MappedGauges. Most values depend on
' Globals.EDM (temperature unit, diesel flag, firmware version, model, transducer type). Each such
' read sits in its own Try, and its Catch installs a fixed fallback, so a missing or failing EDM
' still yields a complete set.
Option Strict Off
Option Explicit On 
''' <summary>
''' Marked Serializable, so the three public arrays travel with the object when it is serialized.
''' </summary>
<Serializable()> Public Class PistonDisplay

	''' <summary>
	''' Gauge definitions indexed 0 through 27. Slots 26 and 27 are spares whose two id arguments
	''' are both 255.
	''' </summary>
	Public Gauges(27) As Gauge
	''' <summary>
	''' Limit records, also indexed 0 through 27. Gauges(i) is built from Limits(i), so a Limits
	''' entry must be in place before its gauge is constructed.
	''' </summary>
	Public Limits(27) As LimitData
	''' <summary>
	''' Holds indices into Gauges for the display positions. init writes slots 0 through 13 only.
	''' </summary>
	Public MappedGauges(14) As Byte

    ''' <summary>
    ''' vers only decides the OAT gauge's fifth argument. Everything else comes from Globals.EDM and
    ''' Globals, read inside Try blocks.
    ''' </summary>
    Private Sub init(ByVal vers As Integer)
        Try
            ' Tests bit value 4 of dp_loc. For example, dp_loc = 6 gives 6 And 4 = 4, which is
            ' nonzero, so AMPS gets the signed -25..25 range; dp_loc = 3 gives 0, so it gets
            ' 0..100. The same test is repeated when Gauges(0) is built, so the range and the
            ' colours stay consistent.
            If (Globals.EDM.Gauges(0).DispCfg.dp_loc And 4) <> 0 Then
                ' In every LimitData call here, the leading argument equals the number of
                ' meaningful values that follow, and the unused trailing slots are zero. This call
                ' gives 4 values: -25, 0, 25, 25.
                Limits(0) = New LimitData(4, -25, 0, 25, 25, 0, 0)
            Else
                Limits(0) = New LimitData(3, 0, 100, 100, 0, 0, 0)
            End If
        Catch e As Exception
            Limits(0) = New LimitData(4, -25, 0, 25, 25, 0, 0)
        End Try
		Limits(1) = New LimitData(5, 240, 240, 260, 300, 300, 0)
        Try
            ' The outer branch picks the Fahrenheit or the other set of temperature limits. Inside
            ' each branch, the CRB flag and the diesel flag further choose the CDT/CRB, EGT and
            ' TIT ranges.
            If (Globals.EDM.Cfg.EGT_Is_F) Then
                If (Globals.EDM.CDT_is_CRB) Then
                    Limits(2) = New LimitData(3, 0, 125, 125, 0, 0, 0)
                Else
                    Limits(2) = New LimitData(3, 100, 300, 350, 0, 0, 0)
                End If
                Limits(3) = New LimitData(4, 250, 425, 450, 500, 0, 0)
                Limits(4) = New LimitData(3, 0, 60, 100, 0, 0, 0)
                Limits(5) = New LimitData(3, 0, 500, 700, 0, 0, 0)
                Limits(9) = New LimitData(4, 250, 450, 475, 500, 0, 0)
                Limits(16) = New LimitData(4, 100, 100, 230, 250, 0, 0)
                If (Globals.EDM.Cfg.Diesel_Enable) Then
                    ' Limits(6) and Limits(20) always receive identical values here, so the EGT
                    ' and TIT gauges share one range.
                    Limits(6) = New LimitData(4, 200, 390, 1340, 1400, 0, 0)
                    Limits(20) = New LimitData(4, 200, 390, 1340, 1400, 0, 0)
                Else
                    Limits(6) = New LimitData(4, 850, 1550, 1650, 1700, 0, 0)
                    Limits(20) = New LimitData(4, 850, 1550, 1650, 1700, 0, 0)
                End If
            Else
                If (Globals.EDM.CDT_is_CRB()) Then
                    Limits(2) = New LimitData(3, -20, 50, 50, 0, 0, 0)
                Else
                    Limits(2) = New LimitData(3, 50, 150, 200, 0, 0, 0)
                End If
                Limits(3) = New LimitData(4, 130, 215, 235, 260, 0, 0)
                Limits(4) = New LimitData(3, 0, 15, 25, 0, 0, 0)
                Limits(5) = New LimitData(3, 0, 260, 300, 0, 0, 0)
                Limits(9) = New LimitData(4, 130, 215, 235, 260, 0, 0)
                Limits(16) = New LimitData(4, 0, 30, 110, 125, 0, 0)
                If (Globals.EDM.Cfg.Diesel_Enable) Then
                    Limits(6) = New LimitData(4, 180, 200, 725, 760, 0, 0)
                    Limits(20) = New LimitData(4, 180, 200, 725, 760, 0, 0)
                Else
                    Limits(6) = New LimitData(4, 475, 850, 900, 950, 0, 0)
                    Limits(20) = New LimitData(4, 475, 850, 900, 950, 0, 0)
                End If
            End If
        Catch e As Exception
            ' On any failure in the temperature block, every entry it would set falls back to the
            ' Fahrenheit, non-CRB, non-diesel values.
            Limits(2) = New LimitData(3, 100, 300, 350, 0, 0, 0)
            Limits(3) = New LimitData(4, 250, 425, 450, 500, 0, 0)
            Limits(4) = New LimitData(3, 0, 60, 100, 0, 0, 0)
            Limits(5) = New LimitData(3, 0, 500, 700, 0, 0, 0)
            Limits(9) = New LimitData(4, 250, 450, 475, 500, 0, 0)
            Limits(16) = New LimitData(4, 100, 100, 230, 250, 0, 0)
            Limits(6) = New LimitData(4, 850, 1550, 1650, 1700, 0, 0)
            Limits(20) = New LimitData(4, 850, 1550, 1650, 1700, 0, 0)
        End Try

        Limits(7) = New LimitData(3, 0, 10, 250, 0, 0, 0)
        Try
            ' Firmware newer than 107827 treats transducer types 3 to 5 as one 0..100 range. Older
            ' firmware gives type 3 a 0..400 range and types 4 and 5 a 0..500 range. Every other
            ' type gets 0..100 with a low band at 5.
            If (Globals.EDM.FullVersion > 107827) Then
                Select Case Globals.EDM.Cfg.FPTransducer
                    Case 3, 4, 5
                        Limits(8) = New LimitData(4, 0, 50, 85, 100, 0, 0)
                    Case Else
                        Limits(8) = New LimitData(4, 0, 5, 80, 100, 0, 0)
                End Select
            Else
                Select Case Globals.EDM.Cfg.FPTransducer
                    Case 3
                        Limits(8) = New LimitData(4, 0, 150, 350, 400, 0, 0)
                    Case 4, 5
                        Limits(8) = New LimitData(4, 0, 200, 450, 500, 0, 0)
                    Case Else
                        Limits(8) = New LimitData(4, 0, 5, 80, 100, 0, 0)
                End Select
            End If
        Catch e As Exception
            Limits(8) = New LimitData(4, 0, 5, 80, 100, 0, 0)
        End Try

        Limits(10) = New LimitData(2, 0, 199, 0, 0, 0, 0)
		Limits(11) = New LimitData(3, 100, 300, 350, 0, 0, 0)
		' These two entries may be replaced later, just before the tank gauges are built, once
		' FullVersion has been checked.
		Limits(12) = New LimitData(2, 0, 375, 0, 0, 0, 0)
		Limits(13) = New LimitData(2, 0, 375, 0, 0, 0, 0)
		
        Try
            If (Globals.EDM.Cfg.Diesel_Enable) Then
                ' The diesel manifold pressure range uses five values (0..1000). The non-diesel
                ' range uses three (150..350).
                Limits(14) = New LimitData(5, 0, 160, 350, 880, 1000, 0)
            Else
                Limits(14) = New LimitData(3, 150, 320, 350, 0, 0, 0)
            End If
        Catch e As Exception
            Limits(14) = New LimitData(3, 150, 320, 350, 0, 0, 0)
        End Try

		Limits(15) = New LimitData(4, -50, 27, 32, 100, 0, 0)
		' The only six-value record here. OIL-P later pairs it with five non-CLEAR colours.
		Limits(17) = New LimitData(6, 0, 10, 30, 80, 100, 100)
		Limits(18) = New LimitData(3, 0, 100, 750, 0, 0, 0)


        Try
            If (Globals.EDM.Cfg.Diesel_Enable) Then
                Limits(19) = New LimitData(4, 1500, 2200, 2350, 2400, 0, 0)
            Else
                ' On the non-diesel path, more than six cylinders selects 600..2200; six or fewer
                ' selects 2000..2700. The same 2000..2700 is the fallback.
                If Globals.EDM.Cylinders > 6 Then
                    Limits(19) = New LimitData(3, 600, 2200, 2200, 0, 0, 0)
                Else
                    Limits(19) = New LimitData(3, 2000, 2700, 2700, 0, 0, 0)
                End If
            End If
        Catch e As Exception
            Limits(19) = New LimitData(3, 2000, 2700, 2700, 0, 0, 0)
        End Try


        Limits(21) = New LimitData(2, 0, 1000, 0, 0, 0, 0)

        Try
            ' Models numbered below 930 get a 0..150 endurance range. Others, and the fallback,
            ' get 0..400. The ENDURNCE gauge repeats this test to choose its fifth argument.
            If (Globals.EDM.ModelNumber < 930) Then
                Limits(22) = New LimitData(3, 0, 8, 150, 0, 0, 0)
            Else
                Limits(22) = New LimitData(3, 0, 45, 400, 0, 0, 0)
            End If
        Catch e As Exception
            Limits(22) = New LimitData(3, 0, 45, 400, 0, 0, 0)
        End Try

		Limits(23) = New LimitData(2, 0, 1000, 0, 0, 0, 0)
		Limits(24) = New LimitData(2, 0, 1000, 0, 0, 0, 0)
		Limits(25) = New LimitData(3, 0, 100, 1000, 0, 0, 0)
		Limits(26) = New LimitData(2, 0, 100, 0, 0, 0, 0)
		Limits(27) = New LimitData(2, 0, 100, 0, 0, 0, 0)

        Try
            If (Globals.EDM.Gauges(0).DispCfg.dp_loc And 4) <> 0 Then
                ' In the Gauge calls, the second argument equals the array index for every
                ' non-spare gauge, while the first argument follows its own numbering (for example
                ' 9 for CLD at index 4). The five colour strings follow the label and the number,
                ' then a final colour and a unit string.
                Gauges(0) = New Gauge(0, 0, Limits(0), "AMPS", 20, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "AMPS")
            Else
                Gauges(0) = New Gauge(0, 0, Limits(0), "AMPS", 24, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "AMPS")
            End If
        Catch e As Exception
            Gauges(0) = New Gauge(0, 0, Limits(0), "AMPS", 20, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "AMPS")
        End Try

		Gauges(1) = New Gauge(1, 1, Limits(1), "VOLTS", 1, "RED", "YELLOW", "GREEN", "RED", "CLEAR", "WHITE", "VDC")

        Try
            ' Uses the same CDT_is_CRB test as the limits block, so the CRB label goes with the
            ' CRB range. If the test throws, it falls back to CDT, matching the Catch in the
            ' limits block.
            If (Globals.EDM.CDT_is_CRB()) Then
                Gauges(2) = New Gauge(2, 2, Limits(2), "CRB", 0, "GREEN", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "DEG")
            Else
                Gauges(2) = New Gauge(2, 2, Limits(2), "CDT", 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "DEG")
            End If
        Catch e As Exception
            Gauges(2) = New Gauge(2, 2, Limits(2), "CDT", 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "DEG")
        End Try


		Gauges(3) = New Gauge(3, 3, Limits(3), "CHT", 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
		Gauges(4) = New Gauge(9, 4, Limits(4), "CLD", 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "DEG/MIN")
		Gauges(5) = New Gauge(10, 5, Limits(5), "DIF", 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "DEG")

        Try
            If (Globals.EDM.Cfg.Diesel_Enable) Then
                Gauges(6) = New Gauge(11, 6, Limits(6), "EGT", 0, "YELLOW", "GREEN", "RED", "YELLOW", "CLEAR", "WHITE", "DEG")
            Else
                Gauges(6) = New Gauge(11, 6, Limits(6), "EGT", 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
            End If
        Catch e As Exception
            Gauges(6) = New Gauge(11, 6, Limits(6), "EGT", 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
        End Try

		Gauges(7) = New Gauge(17, 7, Limits(7), "FUEL-FLW", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GPH")

        Try
            ' This is the same decision as for Limits(8), tested in the opposite order. Only types
            ' 3 to 5 on firmware newer than 107827 get the fifth argument 0; every other
            ' combination gets 1.
            Select Case Globals.EDM.Cfg.FPTransducer
                Case 3, 4, 5
                    If (Globals.EDM.FullVersion > 107827) Then
                        Gauges(8) = New Gauge(18, 8, Limits(8), "FUEL-P", 0, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "PSI")
                    Else
                        Gauges(8) = New Gauge(18, 8, Limits(8), "FUEL-P", 1, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "PSI")
                    End If
                Case Else
                    Gauges(8) = New Gauge(18, 8, Limits(8), "FUEL-P", 1, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "PSI")
            End Select
        Catch e As Exception
            Gauges(8) = New Gauge(18, 8, Limits(8), "FUEL-P", 1, "RED", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "PSI")
        End Try

		Gauges(9) = New Gauge(19, 9, Limits(9), "HCHT", 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
		Gauges(10) = New Gauge(20, 10, Limits(10), "HP", 0, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "% HP")
		Gauges(11) = New Gauge(21, 11, Limits(11), "IAT", 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "DEG")



        Try
            ' Firmware newer than 107770 replaces the two-value tank limits set earlier with
            ' three-value 0..375 records and uses red/green colouring. DisplayForeAftTanks then
            ' chooses the FORWARD/AFT or LEFT/RIGHT labels. Older firmware keeps the earlier
            ' two-value limits with a single green band.
            If (Globals.EDM.FullVersion > 107770) Then
                Limits(12) = New LimitData(3, 0, 50, 375, 0, 0, 0)
                Limits(13) = New LimitData(3, 0, 50, 375, 0, 0, 0)

                If (Globals.EDM.Cfg.DisplayForeAftTanks) Then
                    Gauges(12) = New Gauge(22, 12, Limits(12), "FORWARD", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
                    Gauges(13) = New Gauge(23, 13, Limits(13), "AFT", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
                Else
                    Gauges(12) = New Gauge(22, 12, Limits(12), "LEFT", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
                    Gauges(13) = New Gauge(23, 13, Limits(13), "RIGHT", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
                End If
            Else
                Gauges(12) = New Gauge(22, 12, Limits(12), "LEFT", 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
                Gauges(13) = New Gauge(23, 13, Limits(13), "RIGHT", 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
            End If
        Catch e As Exception
            ' The Catch rebuilds the tank limits as well as the gauges, because the Try may have
            ' replaced them before failing.
            Limits(12) = New LimitData(2, 0, 375, 0, 0, 0, 0)
            Limits(13) = New LimitData(2, 0, 375, 0, 0, 0, 0)
            Gauges(12) = New Gauge(22, 12, Limits(12), "LEFT", 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
            Gauges(13) = New Gauge(23, 13, Limits(13), "RIGHT", 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
        End Try
	
        Try
            If (Globals.EDM.Cfg.Diesel_Enable) Then
                Gauges(14) = New Gauge(24, 14, Limits(14), "MAP", 1, "CLEAR", "YELLOW", "GREEN", "CLEAR", "CLEAR", "WHITE", "in Hg")
            Else
                Gauges(14) = New Gauge(24, 14, Limits(14), "MAP", 1, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "in Hg")
            End If
        Catch e As Exception
            Gauges(14) = New Gauge(24, 14, Limits(14), "MAP", 1, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "in Hg")
        End Try

		' The parameterless constructor passes 105, so only an explicit version above 105 gives
		' OAT the fifth argument 128. For example, New(106) gives 128, while New() and New(105)
		' give 0.
		If (vers > 105) Then
			Gauges(15) = New Gauge(25, 15, Limits(15), "OAT", 128, "GREEN", "GREEN", "GREEN", "CLEAR", "CLEAR", "WHITE", "DEG")
		Else
			Gauges(15) = New Gauge(25, 15, Limits(15), "OAT", 0, "GREEN", "GREEN", "GREEN", "CLEAR", "CLEAR", "WHITE", "DEG")
		End If
		
		Gauges(16) = New Gauge(26, 16, Limits(16), "OIL-T", 0, "YELLOW", "GREEN", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
		Gauges(17) = New Gauge(27, 17, Limits(17), "OIL-P", 0, "RED", "YELLOW", "GREEN", "YELLOW", "RED", "WHITE", "PSI")
		Gauges(18) = New Gauge(28, 18, Limits(18), "FUEL REM", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")

        Try
            If (Globals.EDM.Cfg.Diesel_Enable) Then
                Gauges(19) = New Gauge(29, 19, Limits(19), "RPM", 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "")
            Else
                Gauges(19) = New Gauge(29, 19, Limits(19), "RPM", 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "")
            End If
        Catch e As Exception
            Gauges(19) = New Gauge(29, 19, Limits(19), "RPM", 0, "GREEN", "RED", "CLEAR", "CLEAR", "CLEAR", "WHITE", "")
        End Try


		Try
			If (Globals.EDM.Cfg.Diesel_Enable) Then
				Gauges(20) = New Gauge(30, 20, Limits(20), "TIT", 0, "YELLOW", "GREEN", "RED", "YELLOW", "CLEAR", "WHITE", "DEG")
			Else
				Gauges(20) = New Gauge(30, 20, Limits(20), "TIT", 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
			End If
		Catch e As Exception
			Gauges(20) = New Gauge(30, 20, Limits(20), "TIT", 0, "GREEN", "YELLOW", "RED", "CLEAR", "CLEAR", "WHITE", "DEG")
		End Try

		Gauges(21) = New Gauge(31, 21, Limits(21), "FUEL USD", 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")

        Try
            If (Globals.EDM.ModelNumber < 930) Then
                Gauges(22) = New Gauge(32, 22, Limits(22), "ENDURNCE", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "MIN")
            Else
                Gauges(22) = New Gauge(32, 22, Limits(22), "ENDURNCE", 0, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "MIN")
            End If
        Catch e As Exception
            Gauges(22) = New Gauge(32, 22, Limits(22), "ENDURNCE", 0, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "MIN")
        End Try

		Gauges(23) = New Gauge(33, 23, Limits(23), "MPG", 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "MPG")
		Gauges(24) = New Gauge(34, 24, Limits(24), "FUEL REQ", 1, "GREEN", "CLEAR", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		Gauges(25) = New Gauge(35, 25, Limits(25), "FUEL RES", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "GAL")
		' Both spares use 255 for both id arguments and an empty unit. MappedGauges references
		' neither of them.
		Gauges(26) = New Gauge(255, 255, Limits(26), "Spare1", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "")
		Gauges(27) = New Gauge(255, 255, Limits(27), "Spare2", 1, "RED", "GREEN", "CLEAR", "CLEAR", "CLEAR", "WHITE", "")
		
		'FILL DISPLAY
		MappedGauges(0) = 16
		' Each slot value is an index into Gauges. For example, slot 0 = 16 shows OIL-T and slot 1
		' = 17 shows OIL-P.
		MappedGauges(1) = 17
        ' Slot 2 starts as FUEL-P (index 8). It may be switched to FUEL REM (index 18) by the
        ' checks below.
        MappedGauges(2) = 8  'we'll set this to the autoloader's version if autoload is called for
		MappedGauges(3) = 1
		MappedGauges(4) = 0
		MappedGauges(5) = 15
		MappedGauges(6) = 7
		MappedGauges(7) = 12
		MappedGauges(8) = 13
		MappedGauges(9) = 19
		MappedGauges(10) = 14
		MappedGauges(11) = 10
		MappedGauges(12) = 6
		MappedGauges(13) = 3


        Try
            If (Globals.AutoLoad = True) Then
                If (Globals.clFuelPressureSensor = 0) Then
                    'set this based upon standard criteria
                    MappedGauges(2) = 18
                End If
            End If
            If (Globals.EDM.Cfg.FuelP_Enable = False) Then
                MappedGauges(2) = 18
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Equivalent to New(105). This selects the older OAT setting.
    ''' </summary>
    Public Sub New()
        init(105)
    End Sub

	''' <summary>
	''' edm_version is passed through to init, which compares it against 105 to choose the OAT
	''' gauge's fifth argument.
	''' </summary>
	Public Sub New(ByVal edm_version As Integer)
		init(edm_version)
	End Sub
End Class
