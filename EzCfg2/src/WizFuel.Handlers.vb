' Keeps the fuel page's two calibration tables in step with EDM.Cfg, along with tank sizes,
' alarms, sensor type and units. One table is for the left or forward tank and one for the right
' or aft tank, and each holds up to five points of sensor reading and fuel quantity. LoadFuelData
' fills every control with LoadingForm set, and the value handlers store nothing while that flag
' is up. After that, each user edit is scaled by ReadingFactor or units_factor, rounded, written
' to EDM.Cfg and flagged through EDM.CfgDataChanged. The handlers also keep readings 3 to 5 in one
' direction and keep gallons from falling between points. Read buttons fill a point row from
' EDM.ReadFuelLevels, and a new tank size can spread the gallon points again.
Partial Public Class WizFuel
    Inherits WizardPanel.WizardPanel

    ''' <summary>
    ''' Point 4 of the left table. The range clamp runs only for user edits, but the order check
    ''' also runs while loading, and the store waits for a user edit. With rising readings, a value
    ''' below point 3 becomes point 3 plus 1 in shown units, so with point 3 at 50.0 an entry of
    ''' 40.0 becomes 51.0. With falling readings, a value above point 3 becomes point 3 minus 1. A
    ''' value of 0 or less is never moved.
    ''' </summary>
    Private Sub LRdg4_ValueChanged() Handles LRdg4.Changed
        Try
            If Not LoadingForm Then
                ForceValidReading(LRdg4, False)
            End If

            ' The direction is taken from all five left readings as they stand now, this point
            ' included.
            If LRdgIncreasing() Then
                If LRdg4.Value > 0 And LRdg4.Value < LRdg3.Value Then
                    LRdg4.Value = LRdg3.Value + 1
                End If
            Else
                If LRdg4.Value > 0 And LRdg4.Value > LRdg3.Value Then
                    LRdg4.Value = LRdg3.Value - 1
                End If
            End If

        Catch ex As Exception

        End Try

        ' Exceptions from the checks above are swallowed, so the store below still runs with
        ' whatever value the control holds.
        If LoadingForm Then Exit Sub

        ' Stored as a Short in reading units: 51.0 with ReadingFactor 10 becomes 510.
        EDM.Cfg.lvl_lft(3).rdg = CShort(LRdg4.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Same rule one row lower: point 5 is kept beyond point 4 in the table's direction and stored
    ''' in lvl_lft(4).
    ''' </summary>
    Private Sub LRdg5_ValueChanged() Handles LRdg5.Changed
        Try
            If Not LoadingForm Then
                ForceValidReading(LRdg5, False)
            End If

            If LRdgIncreasing() Then
                If LRdg5.Value > 0 And LRdg5.Value < LRdg4.Value Then
                    LRdg5.Value = LRdg4.Value + 1
                End If
            Else
                If LRdg5.Value > 0 And LRdg5.Value > LRdg4.Value Then
                    LRdg5.Value = LRdg4.Value - 1
                End If
            End If

        Catch ex As Exception

        End Try

        If LoadingForm Then Exit Sub

        EDM.Cfg.lvl_lft(4).rdg = CShort(LRdg5.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Point 1 has no lower neighbour, so it is stored unchecked; with gallons (units_factor 10),
    ''' 12.5 is stored as 125.
    ''' </summary>
    Private Sub LGal1_ValueChanged() Handles LGal1.Changed
        If LoadingForm Then Exit Sub

        EDM.Cfg.lvl_lft(0).val = CShort(LGal1.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Quantities never fall between points: a value below point 1 is raised to it before storing.
    ''' The check sits after the loading guard, so it runs for user edits only.
    ''' </summary>
    Private Sub LGal2_ValueChanged() Handles LGal2.Changed
        If LoadingForm Then Exit Sub

        If LGal2.Value < LGal1.Value Then
            LGal2.Value = LGal1.Value
        End If

        EDM.Cfg.lvl_lft(1).val = CShort(LGal2.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Held at or above point 2, then stored in lvl_lft(2).
    ''' </summary>
    Private Sub LGal3_ValueChanged() Handles LGal3.Changed
        If LoadingForm Then Exit Sub

        If LGal3.Value < LGal2.Value Then
            LGal3.Value = LGal2.Value
        End If

        EDM.Cfg.lvl_lft(2).val = CShort(LGal3.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Held at or above point 3, then stored in lvl_lft(3).
    ''' </summary>
    Private Sub LGal4_ValueChanged() Handles LGal4.Changed
        If LoadingForm Then Exit Sub

        If LGal4.Value < LGal3.Value Then
            LGal4.Value = LGal3.Value
        End If

        EDM.Cfg.lvl_lft(3).val = CShort(LGal4.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Held at or above point 4, then stored in lvl_lft(4), the last slot of the table.
    ''' </summary>
    Private Sub LGal5_ValueChanged() Handles LGal5.Changed
        If LoadingForm Then Exit Sub

        If LGal5.Value < LGal4.Value Then
            LGal5.Value = LGal4.Value
        End If

        EDM.Cfg.lvl_lft(4).val = CShort(LGal5.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' The clamp into the control's range runs before the loading guard, so it also applies to
    ''' sizes set by LoadFuelData, SetFuelLevels and the copy buttons.
    ''' </summary>
    Private Sub LTankSize_ValueChanged() Handles LTankSize.Changed
        Try
            If LTankSize.Value >= LTankSize.Maximum Then
                LTankSize.Value = LTankSize.Maximum
            End If
            If LTankSize.Value <= LTankSize.Minimum Then
                LTankSize.Value = LTankSize.Minimum
            End If
        Catch ex As Exception

        End Try

        If LoadingForm Then Exit Sub

        Try
            ' When the spread is accepted, LoadingForm is raised so the gallon handlers below only
            ' show values: they neither clamp nor store. SpreadFuel writes the table, and the
            ' controls are then refilled from EDM.Cfg.lvl_lft.
            If AdjustOK() Then
                LoadingForm = True

                ' The top point, chosen by NumPts, takes the new size on screen first; with NumPts
                ' 4, LGal4 shows the size.
                Select Case NumPts.Value
                    Case 2
                        LGal2.Value = LTankSize.Value
                    Case 3
                        LGal3.Value = LTankSize.Value
                    Case 4
                        LGal4.Value = LTankSize.Value
                    Case 5
                        LGal5.Value = LTankSize.Value
                End Select

                ' SpreadFuel reads the empty point from lvl_lft(0) and rewrites points 2 to
                ' NumPts. Points above NumPts keep their stored values and are shown again
                ' unchanged.
                SpreadFuel(EDM.Cfg.lvl_lft, LTankSize.Value)
                LGal2.Value = CDec(EDM.Cfg.lvl_lft(1).val / units_factor)
                LGal3.Value = CDec(EDM.Cfg.lvl_lft(2).val / units_factor)
                LGal4.Value = CDec(EDM.Cfg.lvl_lft(3).val / units_factor)
                LGal5.Value = CDec(EDM.Cfg.lvl_lft(4).val / units_factor)
            End If
        Catch ex As Exception

        End Try

        ' Reset after the accepted case, the declined case and an exception alike, so later edits
        ' store again; UpdateLimits then bounds the low-level alarm by the new size.
        LoadingForm = False
        EDM.CfgDataChanged = True
        UpdateLimits()
    End Sub

    ''' <summary>
    ''' Run by LoadFuelData after the tables are shown. The top point comes from the stored
    ''' readings, not from NumPts: FuelLvlCount gives the number of leading points with a reading,
    ''' and counts of 0 to 2 all pick point 2. A top point with gallons sets the tank size;
    ''' otherwise the top point takes the tank size already loaded. For example, readings at points
    ''' 1 to 3 with LGal3 at 30 set LTankSize to 30.
    ''' </summary>
    Private Sub InitLTankSize()
        If cbLTank.Checked Or cbForwardTank.Checked Then
            Dim size As Double
            Select Case FuelLvlCount(EDM.Cfg.lvl_lft)
                Case 3
                    size = LGal3.Value
                Case 4
                    size = LGal4.Value
                Case 5
                    size = LGal5.Value
                Case Else
                    size = LGal2.Value
            End Select

            If size > 0 Then
                LTankSize.Value = CDec(size)
            Else
                Select Case FuelLvlCount(EDM.Cfg.lvl_lft)
                    Case 3
                        LGal3.Value = LTankSize.Value
                    Case 4
                        LGal4.Value = LTankSize.Value
                    Case 5
                        LGal5.Value = LTankSize.Value
                    Case Else
                        LGal2.Value = LTankSize.Value
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Right and aft share one channel and exclude each other, and the sides pair as left with
    ''' right or forward with aft. Checking right therefore unchecks aft and, if forward was in use,
    ''' checks left. When cbAftTank unchecks this box it raises LoadingForm first, so this handler
    ''' returns early and the table is kept. Only a user unchecking right clears the points, and
    ''' their handlers store the zeros.
    ''' </summary>
    Private Sub cbRTank_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRTank.CheckedChanged
        ' The group follows both boxes and updates even while loading, so the boxes ticked by
        ' LoadFuelData enable the matching group.
        gbRight.Enabled = cbRTank.Checked Or cbAftTank.Checked

        If LoadingForm Then Exit Sub

        If cbRTank.Checked Then
            cbAftTank.Checked = False
            If cbForwardTank.Checked Then cbLTank.Checked = True
        Else
            Try
                RRdg1.Value = 0
                RGal1.Value = 0
                RRdg2.Value = 0
                RGal2.Value = 0
                RRdg3.Value = 0
                RGal3.Value = 0
                RRdg4.Value = 0
                RGal4.Value = 0
                RRdg5.Value = 0
                RGal5.Value = 0
            Catch ex As Exception

            End Try
        End If

        ' LVLR_Enable follows both boxes, so it stays set when right is swapped for aft.
        EDM.Cfg.LVLR_Enable = cbRTank.Checked Or cbAftTank.Checked
    End Sub

    ''' <summary>
    ''' Mirrors LRdgIncreasing for the right table; readings that are all equal, zeros included,
    ''' count as falling.
    ''' </summary>
    Private Function RRdgIncreasing() As Boolean
        If RRdg1.Value < RRdg2.Value Then Return True
        If RRdg1.Value < RRdg3.Value Then Return True
        If RRdg1.Value < RRdg4.Value Then Return True
        If RRdg1.Value < RRdg5.Value Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Point 1 is the reference for RRdgIncreasing and is never moved by the order rule; it only
    ''' gets the range check before storing.
    ''' </summary>
    Private Sub RRdg1_ValueChanged() Handles RRdg1.Changed
        If LoadingForm Then Exit Sub

        ForceValidReading(RRdg1, False)
        EDM.Cfg.lvl_rht(0).rdg = CShort(RRdg1.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Point 2 is not ordered against point 1; the order rule starts at point 3.
    ''' </summary>
    Private Sub RRdg2_ValueChanged() Handles RRdg2.Changed
        If LoadingForm Then Exit Sub

        ForceValidReading(RRdg2, False)
        EDM.Cfg.lvl_rht(1).rdg = CShort(RRdg2.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Mirrors the left order check. With point 2 at 80.0 and falling readings, an entry of 90.0
    ''' becomes 79.0. A reading of 0 is left as unset.
    ''' </summary>
    Private Sub RRdg3_ValueChanged() Handles RRdg3.Changed
        Try
            If Not LoadingForm Then
                ForceValidReading(RRdg3, False)
            End If

            If RRdgIncreasing() Then
                If RRdg3.Value > 0 And RRdg3.Value < RRdg2.Value Then
                    RRdg3.Value = RRdg2.Value + 1
                End If
            Else
                If RRdg3.Value > 0 And RRdg3.Value > RRdg2.Value Then
                    RRdg3.Value = RRdg2.Value - 1
                End If
            End If

        Catch ex As Exception

        End Try

        If LoadingForm Then Exit Sub

        EDM.Cfg.lvl_rht(2).rdg = CShort(RRdg3.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Kept beyond point 3 in the right table's direction, then stored in lvl_rht(3).
    ''' </summary>
    Private Sub RRdg4_ValueChanged() Handles RRdg4.Changed
        Try
            If Not LoadingForm Then
                ForceValidReading(RRdg4, False)
            End If

            If RRdgIncreasing() Then
                If RRdg4.Value > 0 And RRdg4.Value < RRdg3.Value Then
                    RRdg4.Value = RRdg3.Value + 1
                End If
            Else
                If RRdg4.Value > 0 And RRdg4.Value > RRdg3.Value Then
                    RRdg4.Value = RRdg3.Value - 1
                End If
            End If

        Catch ex As Exception

        End Try

        If LoadingForm Then Exit Sub

        EDM.Cfg.lvl_rht(3).rdg = CShort(RRdg4.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Kept beyond point 4 in the right table's direction, then stored in lvl_rht(4).
    ''' </summary>
    Private Sub RRdg5_ValueChanged() Handles RRdg5.Changed
        Try
            If Not LoadingForm Then
                ForceValidReading(RRdg5, False)
            End If

            If RRdgIncreasing() Then
                If RRdg5.Value > 0 And RRdg5.Value < RRdg4.Value Then
                    RRdg5.Value = RRdg4.Value + 1
                End If
            Else
                If RRdg5.Value > 0 And RRdg5.Value > RRdg4.Value Then
                    RRdg5.Value = RRdg4.Value - 1
                End If
            End If

        Catch ex As Exception

        End Try

        If LoadingForm Then Exit Sub

        EDM.Cfg.lvl_rht(4).rdg = CShort(RRdg5.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Stored unchecked, as the lowest right point.
    ''' </summary>
    Private Sub RGal1_ValueChanged() Handles RGal1.Changed
        If LoadingForm Then Exit Sub

        EDM.Cfg.lvl_rht(0).val = CShort(RGal1.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Raised to point 1 when below it, so right quantities never fall between points.
    ''' </summary>
    Private Sub RGal2_ValueChanged() Handles RGal2.Changed
        If LoadingForm Then Exit Sub

        If RGal2.Value < RGal1.Value Then
            RGal2.Value = RGal1.Value
        End If

        EDM.Cfg.lvl_rht(1).val = CShort(RGal2.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    Private Sub RGal3_ValueChanged() Handles RGal3.Changed
        If LoadingForm Then Exit Sub

        If RGal3.Value < RGal2.Value Then
            RGal3.Value = RGal2.Value
        End If

        EDM.Cfg.lvl_rht(2).val = CShort(RGal3.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    Private Sub RGal4_ValueChanged() Handles RGal4.Changed
        If LoadingForm Then Exit Sub

        If RGal4.Value < RGal3.Value Then
            RGal4.Value = RGal3.Value
        End If

        EDM.Cfg.lvl_rht(3).val = CShort(RGal4.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    Private Sub RGal5_ValueChanged() Handles RGal5.Changed
        If LoadingForm Then Exit Sub

        If RGal5.Value < RGal4.Value Then
            RGal5.Value = RGal4.Value
        End If

        EDM.Cfg.lvl_rht(4).val = CShort(RGal5.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Writes the top point straight into lvl_rht rather than through a gallon control. SpreadFuel
    ''' then rewrites points 2 to NumPts from the empty point, so the top point ends at the tank
    ''' size. Example with gallons: empty 0, size 40 and NumPts 5 store 100, 200, 300 and 400, shown
    ''' as 10, 20, 30 and 40.
    ''' </summary>
    Private Sub RTankSize_ValueChanged() Handles RTankSize.Changed
        If RTankSize.Value > RTankSize.Maximum Then
            RTankSize.Value = RTankSize.Maximum
        End If
        If RTankSize.Value < RTankSize.Minimum Then
            RTankSize.Value = RTankSize.Minimum
        End If

        If LoadingForm Then Exit Sub

        Try
            If AdjustOK() Then
                LoadingForm = True

                Select Case NumPts.Value
                    Case 2
                        EDM.Cfg.lvl_rht(1).val = CShort(RTankSize.Value * units_factor)
                    Case 3
                        EDM.Cfg.lvl_rht(2).val = CShort(RTankSize.Value * units_factor)
                    Case 4
                        EDM.Cfg.lvl_rht(3).val = CShort(RTankSize.Value * units_factor)
                    Case 5
                        EDM.Cfg.lvl_rht(4).val = CShort(RTankSize.Value * units_factor)
                End Select

                SpreadFuel(EDM.Cfg.lvl_rht, RTankSize.Value)
                RGal2.Value = CDec(EDM.Cfg.lvl_rht(1).val / units_factor)
                RGal3.Value = CDec(EDM.Cfg.lvl_rht(2).val / units_factor)
                RGal4.Value = CDec(EDM.Cfg.lvl_rht(3).val / units_factor)
                RGal5.Value = CDec(EDM.Cfg.lvl_rht(4).val / units_factor)
            End If
        Catch ex As Exception

        End Try

        ' UpdateLimits runs after every user change of the size, whether or not the spread was
        ' accepted.
        LoadingForm = False
        UpdateLimits()
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Right-hand copy of InitLTankSize: the top point is picked from the stored right readings,
    ''' and its gallons either set RTankSize or take it.
    ''' </summary>
    Private Sub InitRTankSize()
        If cbRTank.Checked Or cbAftTank.Checked Then
            Dim size As Double
            Select Case FuelLvlCount(EDM.Cfg.lvl_rht)
                Case 3
                    size = RGal3.Value
                Case 4
                    size = RGal4.Value
                Case 5
                    size = RGal5.Value
                Case Else
                    size = RGal2.Value
            End Select

            If size > 0 Then
                RTankSize.Value = CDec(size)
            Else
                Select Case FuelLvlCount(EDM.Cfg.lvl_rht)
                    Case 3
                        RGal3.Value = RTankSize.Value
                    Case 4
                        RGal4.Value = RTankSize.Value
                    Case 5
                        RGal5.Value = RTankSize.Value
                    Case Else
                        RGal2.Value = RTankSize.Value
                End Select

            End If
        End If
    End Sub

    ''' <summary>
    ''' Button2 makes No the default answer, so pressing Enter declines the copy.
    ''' </summary>
    Private Sub btnLeftToRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeftToRight.Click
        Try
            If MessageBox.Show("Copy all left fuel tank calibration data to the right tank?", "Are you sure?", MessageBoxButtons.YesNo, CType(RIGHT_LOW, MessageBoxIcon), MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' Gallons are copied before readings, lowest point first, so each clamp compares
                ' against a value already copied. Readings 3 to 5 are cleared first, so the
                ' direction test sees no reading that is not copied yet. The handlers run normally
                ' and store the copied values in EDM.Cfg.
                RRdg3.Value = 0
                RRdg4.Value = 0
                RRdg5.Value = 0
                RGal1.Value = LGal1.Value
                RRdg1.Value = LRdg1.Value
                RGal2.Value = LGal2.Value
                RRdg2.Value = LRdg2.Value
                RGal3.Value = LGal3.Value
                RRdg3.Value = LRdg3.Value
                RGal4.Value = LGal4.Value
                RRdg4.Value = LRdg4.Value
                RGal5.Value = LGal5.Value
                RRdg5.Value = LRdg5.Value
                ' The tank size goes last, so its handler runs after the table is copied. It may
                ' spread the right gallon points again through AdjustOK, asking first if it has
                ' not asked yet.
                RTankSize.Value = LTankSize.Value
                EDM.CfgDataChanged = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The same copy with the sides swapped and in the same order: readings 3 to 5 cleared first,
    ''' then gallons before readings from point 1 up, and the tank size last. The tank size handler
    ''' may spread the left gallon points again.
    ''' </summary>
    Private Sub btnRightToLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRightToLeft.Click
        Try
            If MessageBox.Show("Copy all right fuel tank calibration data to the left tank?", "Are you sure?", MessageBoxButtons.YesNo, CType(RIGHT_LOW, MessageBoxIcon), MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                LRdg3.Value = 0
                LRdg4.Value = 0
                LRdg5.Value = 0
                LGal1.Value = RGal1.Value
                LRdg1.Value = RRdg1.Value
                LGal2.Value = RGal2.Value
                LRdg2.Value = RRdg2.Value
                LGal3.Value = RGal3.Value
                LRdg3.Value = RRdg3.Value
                LGal4.Value = RGal4.Value
                LRdg4.Value = RRdg4.Value
                LGal5.Value = RGal5.Value
                LRdg5.Value = RRdg5.Value
                LTankSize.Value = RTankSize.Value
                EDM.CfgDataChanged = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' LoadingForm stays up through the zeroing, so no value handler stores, and the tables in
    ''' EDM.Cfg are not written here. Only EDM.NeedFuelTable and EDM.CfgDataChanged are set. The
    ''' minimums of the tank sizes and readings drop to 0 first, so that 0 lies within each
    ''' control's range.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show("Really delete all fuel tank calibration data?", "Are you sure?", MessageBoxButtons.YesNo, CType(RIGHT_LOW, MessageBoxIcon), MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Try
            LoadingForm = True

            LTankSize.Minimum = 0
            RTankSize.Minimum = 0
            LTankSize.Value = 0
            RTankSize.Value = 0
            LRdg1.Minimum = 0
            RRdg1.Minimum = 0
            LRdg2.Minimum = 0
            RRdg2.Minimum = 0
            LRdg3.Minimum = 0
            RRdg3.Minimum = 0
            LRdg4.Minimum = 0
            RRdg4.Minimum = 0
            LRdg5.Minimum = 0
            RRdg5.Minimum = 0
            LGal1.Value = 0
            LRdg1.Value = 0
            LGal2.Value = 0
            LRdg2.Value = 0
            LGal3.Value = 0
            LRdg3.Value = 0
            LGal4.Value = 0
            LRdg4.Value = 0
            LGal5.Value = 0
            LRdg5.Value = 0
            RGal1.Value = 0
            RRdg1.Value = 0
            RGal2.Value = 0
            RRdg2.Value = 0
            RGal3.Value = 0
            RRdg3.Value = 0
            RGal4.Value = 0
            RRdg4.Value = 0
            RGal5.Value = 0
            RRdg5.Value = 0
            LoadingForm = False

            EDM.NeedFuelTable = True
            EDM.CfgDataChanged = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' KF1 and KF2 are stored as rounded whole numbers, with no scaling by units or sensor.
    ''' </summary>
    Private Sub KF1_ValueChanged() Handles KF1.Changed
        Try
            If LoadingForm Then Exit Sub

            EDM.Cfg.kf1 = CInt(KF1.Value)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub KF2_ValueChanged() Handles KF2.Changed
        Try
            If LoadingForm Then Exit Sub

            EDM.Cfg.kf2 = CInt(KF2.Value)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the live left and right sensor values into one point row, where level is the 0-based
    ''' point index. The four ByRef arguments are control Value properties, so Visual Basic copies
    ''' them into temporaries and assigns them back only after this method returns. By then
    ''' LoadingForm is off again, and each control's handler clamps, orders and stores the new
    ''' value. A gallon value already set is kept; one still at 0 gets an even share of the tank
    ''' size.
    ''' </summary>
    Private Sub SetFuelLevels(ByRef lrdg As Double, ByRef rrdg As Double, ByRef lgal As Double, ByRef rgal As Double, ByVal level As Integer)
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim tank_size As Double
            Dim lrr As String
            Dim max_lvl As Integer
            Dim _lrdg As Double
            Dim _rrdg As Double

            ' The reply holds the left reading in its first four characters and the right reading
            ' in the next four, in stored units: with ReadingFactor 10, "1234" gives 123.4. Val
            ' yields 0 for text without a leading number, and a 0 counts as a failed read below.
            lrr = EDM.ReadFuelLevels()
            max_lvl = CInt(NumPts.Value - 1)

            _lrdg = Val(lrr.Substring(0, 4).Trim) / ReadingFactor
            _rrdg = Val(lrr.Substring(4, 4).Trim) / ReadingFactor

            ' Raised so that setting a tank size below only clamps it; the point values are
            ' written back after return.
            LoadingForm = True

            Try
                ' MainTankSize is shared equally among the tanks in use: 60 with two tanks gives
                ' 30 each.
                tank_size = EDM.MainTankSize / TankCount()
            Catch ex As Exception
                tank_size = EDM.MainTankSize / 2
            End Try

            ' Forward and aft tanks read on the left and right channels. A tank that is off is
            ' skipped without a message.
            If (cbLTank.Checked Or cbForwardTank.Checked) And _lrdg > 0 Then
                lrdg = _lrdg
                If lgal = 0 Then
                    If LTankSize.Value = 0 Then
                        LTankSize.Value = CDec(tank_size)
                    End If
                    ' The point's share of the tank: with LTankSize 30, NumPts 5 and level 2, this
                    ' is 30 × 2 / 4 = 15. Level 0 gives 0, so the empty point stays at 0.
                    lgal = CDbl((LTankSize.Value * level) / max_lvl)
                End If
                EDM.CfgDataChanged = True
            ElseIf cbLTank.Checked Or cbForwardTank.Checked Then
                MessageBox.Show("Failed to read left fuel levels.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If (cbRTank.Checked Or cbAftTank.Checked) And _rrdg > 0 Then
                rrdg = _rrdg
                If rgal = 0 Then
                    If RTankSize.Value = 0 Then
                        RTankSize.Value = CDec(tank_size)
                    End If
                    rgal = CDbl((RTankSize.Value * level) / max_lvl)
                End If
                EDM.CfgDataChanged = True
            ElseIf cbRTank.Checked Or cbAftTank.Checked Then
                MessageBox.Show("Failed to read right fuel levels.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Failed to read fuel levels.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reset on every path, so the copied-back values are stored by their handlers.
        LoadingForm = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ReadLvl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLvl1.Click
        ' Each read button passes its row's four controls and its 0-based index; for this row the
        ' computed gallon share is 0.
        SetFuelLevels(LRdg1.Value, RRdg1.Value, LGal1.Value, RGal1.Value, 0)
    End Sub

    Private Sub ReadLvl2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLvl2.Click
        SetFuelLevels(LRdg2.Value, RRdg2.Value, LGal2.Value, RGal2.Value, 1)
    End Sub

    Private Sub ReadLvl3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLvl3.Click
        SetFuelLevels(LRdg3.Value, RRdg3.Value, LGal3.Value, RGal3.Value, 2)
    End Sub

    Private Sub ReadLvl4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLvl4.Click
        SetFuelLevels(LRdg4.Value, RRdg4.Value, LGal4.Value, RGal4.Value, 3)
    End Sub

    Private Sub ReadLvl5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadLvl5.Click
        ' Index 4 is the last row, and NumPts_ValueChanged disables this button unless NumPts is
        ' 5.
        SetFuelLevels(LRdg5.Value, RRdg5.Value, LGal5.Value, RGal5.Value, 4)
    End Sub

    ''' <summary>
    ''' Fills the page from EDM.Cfg. The wizard calls it on entering the page, and it runs again
    ''' after a change of units or sensor type, which change how the stored values are shown.
    ''' </summary>
    Public Sub LoadFuelData()
        ' Held for the whole fill so the handlers of the controls set below store nothing; it is
        ' reset after the catch, even on failure.
        LoadingForm = True
        Try
            ' Gallons are stored in tenths, the other units whole.
            units_factor = IIf(EDM.FuelUnitsIndex = 0, 10, 1)
            ' The units box handler returns early while LoadingForm is set, so this only shows the
            ' stored choice.
            cboUnits.SelectedIndex = EDM.FuelUnitsIndex
            Dim units As String = StrConv(EDM.FuelUnits, VbStrConv.ProperCase)
            lblMain.Text = units
            lblAux.Text = units
            lblLGal.Text = units
            lblRGal.Text = units
            LowAlarmUnits.Text = units & " remaining each tank"

            ' Readings are stored as ohms x 10, hertz, or volts x 1000, as the report prints them.
            Dim places As Integer = 0
            ReadingFactor = 1
            ' The list index matches the mapping in cboSensorType_SelectedIndexChanged. Any other
            ' stored type shows as the fifth entry, which maps to AUTO_SEL when chosen.
            Select Case EDM.Cfg.fuel_sensor_type
                Case CfgData.FS_TYPE.RESISTIVE
                    cboSensorType.SelectedIndex = 0
                    ReadingFactor = 10
                    places = 1
                Case CfgData.FS_TYPE.CAPACITIVE
                    cboSensorType.SelectedIndex = 1
                Case CfgData.FS_TYPE.VOLTS
                    cboSensorType.SelectedIndex = 2
                    ReadingFactor = 1000
                    places = 3
                Case CfgData.FS_TYPE.NONE
                    cboSensorType.SelectedIndex = 3
                Case Else
                    cboSensorType.SelectedIndex = 4
            End Select
            ShowAutoCal()

            ' The handler is called directly so the row states follow the stored count whether or
            ' not setting the value raises Changed.
            NumPts.Value = EDM.Cfg.fuel_sensor_pts
            NumPts_ValueChanged()

            ' Forward and aft tanks use the left and right channels; one display bit names them.
            cbLTank.Checked = EDM.Cfg.LVLL_Enable And Not EDM.Cfg.DisplayForeAftTanks
            cbForwardTank.Checked = EDM.Cfg.LVLL_Enable And EDM.Cfg.DisplayForeAftTanks
            cbRTank.Checked = EDM.Cfg.LVLR_Enable And Not EDM.Cfg.DisplayForeAftTanks
            cbAftTank.Checked = EDM.Cfg.LVLR_Enable And EDM.Cfg.DisplayForeAftTanks

            ' The readings are cleared first, so the ordering checks of points 3-5 never compare
            ' against values left from an earlier load.
            Dim rdgs() As WizardPanel.TELVERIA_UpDownCtl = {LRdg1, LRdg2, LRdg3, LRdg4, LRdg5, RRdg1, RRdg2, RRdg3, RRdg4, RRdg5}
            Dim gals() As WizardPanel.TELVERIA_UpDownCtl = {LGal1, LGal2, LGal3, LGal4, LGal5, RGal1, RGal2, RGal3, RGal4, RGal5}
            ' Each reading control gets the decimal places and step of the sensor: volts show 3
            ' places and step by 0.001.
            For Each ctl As WizardPanel.TELVERIA_UpDownCtl In rdgs
                ctl.Value = 0
                ctl.DecimalPlaces = places
                ctl.Increment = CDec(1 / ReadingFactor)
            Next
            ' rdgs and gals hold the five left controls, then the five right ones, so i + 5 is the
            ' same point on the right. A stored reading of 1234 shows as 123.4 with ReadingFactor
            ' 10.
            For i As Integer = 0 To 4
                rdgs(i).Value = CDec(EDM.Cfg.lvl_lft(i).rdg / ReadingFactor)
                gals(i).Value = CDec(EDM.Cfg.lvl_lft(i).val / units_factor)
                rdgs(i + 5).Value = CDec(EDM.Cfg.lvl_rht(i).rdg / ReadingFactor)
                gals(i + 5).Value = CDec(EDM.Cfg.lvl_rht(i).val / units_factor)
            Next
            ' The sizes are shown before InitLTankSize and InitRTankSize, which either take the
            ' size from the top gallon point or copy it there.
            LTankSize.Value = CDec(EDM.Cfg.LeftTankSize / units_factor)
            RTankSize.Value = CDec(EDM.Cfg.RightTankSize / units_factor)
            InitLTankSize()
            InitRTankSize()

            MainSize.Value = EDM.MainTankSize
            AuxSize.Value = EDM.Cfg.aux_tank
            KF1.Value = EDM.Cfg.kf1
            KF2.Value = EDM.Cfg.kf2

            ' Tank-level and balance alarms exist from firmware 107776 on; 0 turns each off.
            cbAlarms.Enabled = EDM.FullVersion > 107775
            ' The maximum is set before the value, as 255 stored units: 25.5 gallons or 255 of any
            ' other unit.
            LVLAlarm.Maximum = CDec(255 / units_factor)
            ' With the alarm off, LVLAlarm keeps whatever value it had.
            cbTankAlarm.Checked = EDM.Cfg.LowLVLLAlarm > 0
            If cbTankAlarm.Checked Then LVLAlarm.Value = CDec(EDM.Cfg.LowLVLLAlarm / units_factor)
            cbBalAlarm.Checked = EDM.Cfg.FuelBalAlarm > 0
            If cbBalAlarm.Checked Then BalAlarm.Value = EDM.Cfg.FuelBalAlarm
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        LoadingForm = False
    End Sub

    ''' <summary>
    ''' Only an auto-selected sensor calibrates itself. Begin shows while no calibration is
    ''' pending, End while one is.
    ''' </summary>
    Private Sub ShowAutoCal()
        Dim auto_sel As Boolean = EDM.Cfg.fuel_sensor_type = CfgData.FS_TYPE.AUTO_SEL
        Dim pending As Boolean = EDM.Cfg.FuelCalState <> CfgData.FUEL_CAL_STATE.AUTO_FUEL_CAL_COMPLETE
        ' Neither button shows for any other sensor type.
        btnAutoCal.Visible = auto_sel And Not pending
        btnAutoCal.Enabled = auto_sel And Not pending
        btnEndAutoCal.Visible = auto_sel And pending
        btnEndAutoCal.Enabled = auto_sel And pending
    End Sub

    ''' <summary>
    ''' Readings count as rising when point 1 is below any later point, as for the right tank.
    ''' </summary>
    Private Function LRdgIncreasing() As Boolean
        If LRdg1.Value < LRdg2.Value Then Return True
        If LRdg1.Value < LRdg3.Value Then Return True
        If LRdg1.Value < LRdg4.Value Then Return True
        If LRdg1.Value < LRdg5.Value Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Pulls a reading into the range of the selected sensor kind. 0 marks an unset point and is
    ''' left alone, as is any reading of a sensor kind without a range. The flag is False at every
    ''' call and changes nothing.
    ''' </summary>
    Private Sub ForceValidReading(ByVal ctl As WizardPanel.TELVERIA_UpDownCtl, ByVal flag As Boolean)
        Dim min, max As Double
        Select Case EDM.Cfg.fuel_sensor_type
            Case CfgData.FS_TYPE.RESISTIVE
                min = MIN_OHMS
                max = MAX_OHMS
            Case CfgData.FS_TYPE.CAPACITIVE
                min = MIN_FREQ
                max = MAX_FREQ
            Case CfgData.FS_TYPE.VOLTS
                min = MIN_VOLTS
                max = MAX_VOLTS
            Case Else
                Exit Sub
        End Select

        ' The 0 check comes after the sensor test, so for a kind with no range neither check runs.
        ' The limits are compared with ctl.Value, which is in shown units, before any scaling by
        ' ReadingFactor.
        If ctl.Value = 0 Then Exit Sub
        If ctl.Value < min Then ctl.Value = CDec(min)
        If ctl.Value > max Then ctl.Value = CDec(max)
    End Sub

    ''' <summary>
    ''' Asks once whether a new tank size may spread the gallon points again, and gives the same
    ''' answer from then on.
    ''' </summary>
    Private Function AdjustOK() As Boolean
        ' While AskAdjustOK stays False, GalsAdjustOK keeps the first answer, so a No also stops
        ' every later spread.
        If AskAdjustOK Then
            AskAdjustOK = False
            GalsAdjustOK = MessageBox.Show("Spread the fuel levels evenly up to the new tank size?", "Tank size changed", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
        End If
        Return GalsAdjustOK
    End Function

    ''' <summary>
    ''' Rewrites points 2 to NumPts in equal steps from the empty point's value up to size (in the
    ''' units shown), so the top point holds the tank size.
    ''' </summary>
    Private Sub SpreadFuel(ByVal lvl() As CfgData.f_lvl_struct, ByVal size As Double)
        ' top is the index of the last point in use. With NumPts 3 it is 2, so point 2 becomes
        ' empty + (size - empty) / 2 and point 3 becomes size. Example: empty 20 stored and size
        ' 40 gallons (400 stored) give 210 and 400. CShort rounds to a whole stored unit, and with
        ' NumPts 1 the loop does not run.
        Dim top As Integer = CInt(NumPts.Value) - 1
        Dim empty As Double = lvl(0).val

        For i As Integer = 1 To top
            lvl(i).val = CShort(empty + (size * units_factor - empty) * i / top)
        Next
    End Sub

    ''' <summary>
    ''' Keeps the low-level alarm within the smaller tank in use and within its byte (255 stored
    ''' units). A lower maximum pulls a larger alarm down, and its handler stores it.
    ''' </summary>
    Private Sub UpdateLimits()
        ' Example with gallons: the cap starts at 25.5. A left tank of 20 lowers it to 20, while a
        ' right tank of 0 or a tank not in use leaves it alone.
        Dim max As Decimal = CDec(255 / units_factor)

        If (cbLTank.Checked Or cbForwardTank.Checked) And LTankSize.Value > 0 And LTankSize.Value < max Then max = LTankSize.Value
        If (cbRTank.Checked Or cbAftTank.Checked) And RTankSize.Value > 0 And RTankSize.Value < max Then max = RTankSize.Value
        LVLAlarm.Maximum = max
    End Sub

    ''' <summary>
    ''' Number of points in a tank table: it ends at the first point without a reading.
    ''' </summary>
    Private Function FuelLvlCount(ByVal lvl() As CfgData.f_lvl_struct) As Integer
        ' Example: readings 120, 80, 0, 45, 0 give 2, as counting stops at point 3 even though
        ' point 4 has a reading. The loop never looks past index 4.
        Dim count As Integer = 0

        Do While count < 5
            If lvl(count) Is Nothing OrElse lvl(count).rdg <= 0 Then Exit Do
            count += 1
        Loop
        Return count
    End Function

    ''' <summary>
    ''' Tanks in use: left or forward, right or aft. At least 1, as the main tank is divided by it.
    ''' </summary>
    Private Function TankCount() As Integer
        Dim count As Integer = 0

        If cbLTank.Checked Or cbForwardTank.Checked Then count += 1
        If cbRTank.Checked Or cbAftTank.Checked Then count += 1
        If count = 0 Then count = 1
        Return count
    End Function

    ''' <summary>
    ''' Point 1 is the reference for LRdgIncreasing and is never moved by the order rule; it only
    ''' gets the range check before storing.
    ''' </summary>
    Private Sub LRdg1_ValueChanged() Handles LRdg1.Changed
        If LoadingForm Then Exit Sub

        ForceValidReading(LRdg1, False)
        EDM.Cfg.lvl_lft(0).rdg = CShort(LRdg1.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Point 2 is not ordered against point 1; the order rule starts at point 3.
    ''' </summary>
    Private Sub LRdg2_ValueChanged() Handles LRdg2.Changed
        If LoadingForm Then Exit Sub

        ForceValidReading(LRdg2, False)
        EDM.Cfg.lvl_lft(1).rdg = CShort(LRdg2.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Point 3 is the first point ordered against its neighbour: it ends 1 shown unit above point 2
    ''' when readings rise, or 1 below when they fall, if it was on the wrong side.
    ''' </summary>
    Private Sub LRdg3_ValueChanged() Handles LRdg3.Changed
        Try
            If Not LoadingForm Then
                ForceValidReading(LRdg3, False)
            End If

            If LRdgIncreasing() Then
                If LRdg3.Value > 0 And LRdg3.Value < LRdg2.Value Then
                    LRdg3.Value = LRdg2.Value + 1
                End If
            Else
                If LRdg3.Value > 0 And LRdg3.Value > LRdg2.Value Then
                    LRdg3.Value = LRdg2.Value - 1
                End If
            End If

        Catch ex As Exception

        End Try

        If LoadingForm Then Exit Sub

        EDM.Cfg.lvl_lft(2).rdg = CShort(LRdg3.Value * ReadingFactor)
        EDM.CfgDataChanged = True
    End Sub

    Private Sub cbLTank_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLTank.CheckedChanged
        ' Updated even while loading, so the boxes set by LoadFuelData enable the group.
        gbLeft.Enabled = cbLTank.Checked Or cbForwardTank.Checked

        If LoadingForm Then Exit Sub

        ' The left and forward tanks exclude each other. Turning the left tank off clears its
        ' calibration in EDM.Cfg through the value handlers.
        If cbLTank.Checked Then
            cbForwardTank.Checked = False
            ' Checking left while aft is in use checks right too, so the pair stays left and
            ' right; the right box's handler then unchecks aft.
            If cbAftTank.Checked Then cbRTank.Checked = True
        Else
            Try
                LRdg1.Value = 0
                LGal1.Value = 0
                LRdg2.Value = 0
                LGal2.Value = 0
                LRdg3.Value = 0
                LGal3.Value = 0
                LRdg4.Value = 0
                LGal4.Value = 0
                LRdg5.Value = 0
                LGal5.Value = 0
            Catch ex As Exception

            End Try
        End If

        ' LVLL_Enable follows both boxes, so it stays set when left is swapped for forward.
        EDM.Cfg.LVLL_Enable = cbLTank.Checked Or cbForwardTank.Checked
    End Sub

    ''' <summary>
    ''' The forward tank is the left channel under another name, so switching from the left tank
    ''' keeps the table. The name goes to the display bit shared with the aft tank.
    ''' </summary>
    Private Sub cbForwardTank_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbForwardTank.CheckedChanged
        gbLeft.Enabled = cbLTank.Checked Or cbForwardTank.Checked

        If LoadingForm Then Exit Sub

        If cbForwardTank.Checked Then
            ' LoadingForm is raised around unchecking left, so cbLTank's handler returns before
            ' clearing the table. Unchecking forward never clears it.
            LoadingForm = True
            cbLTank.Checked = False
            LoadingForm = False
            ' Pairs forward with aft; checking aft runs cbAftTank's handler, which unchecks right
            ' in the same way.
            If cbRTank.Checked Then cbAftTank.Checked = True
        End If

        EDM.Cfg.LVLL_Enable = cbLTank.Checked Or cbForwardTank.Checked
        EDM.Cfg.DisplayForeAftTanks = cbForwardTank.Checked Or cbAftTank.Checked
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' The aft tank is the right channel under another name. Right is unchecked with LoadingForm
    ''' raised, so its table stays, and checking aft while left is in use switches left to forward
    ''' as well. DisplayForeAftTanks stays set while either the forward or the aft box is ticked.
    ''' </summary>
    Private Sub cbAftTank_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAftTank.CheckedChanged
        gbRight.Enabled = cbRTank.Checked Or cbAftTank.Checked

        If LoadingForm Then Exit Sub

        If cbAftTank.Checked Then
            LoadingForm = True
            cbRTank.Checked = False
            LoadingForm = False
            If cbLTank.Checked Then cbForwardTank.Checked = True
        End If

        EDM.Cfg.LVLR_Enable = cbRTank.Checked Or cbAftTank.Checked
        EDM.Cfg.DisplayForeAftTanks = cbForwardTank.Checked Or cbAftTank.Checked
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' Points past NumPts are not part of the table, so their rows and read buttons are off.
    ''' </summary>
    Private Sub NumPts_ValueChanged() Handles NumPts.Changed
        ' Row i holds point i + 3: NumPts 4 enables points 3 and 4 and disables point 5. Points 1
        ' and 2 are always on. The rows update even while loading; only the stored count waits for
        ' a user edit.
        Dim rows()() As Control = {New Control() {LRdg3, LGal3, RRdg3, RGal3, ReadLvl3}, _
                                   New Control() {LRdg4, LGal4, RRdg4, RGal4, ReadLvl4}, _
                                   New Control() {LRdg5, LGal5, RRdg5, RGal5, ReadLvl5}}
        For i As Integer = 0 To 2
            For Each ctl As Control In rows(i)
                ctl.Enabled = NumPts.Value > i + 2
            Next
        Next

        If LoadingForm Then Exit Sub

        EDM.Cfg.fuel_sensor_pts = CInt(NumPts.Value)
        EDM.CfgDataChanged = True
    End Sub

    Private Sub cboSensorType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSensorType.SelectedIndexChanged
        ' No selection (-1) is ignored, as is any change made while loading.
        If LoadingForm Or cboSensorType.SelectedIndex < 0 Then Exit Sub

        ' Same order as the list: Resistive, Capacitive, Voltage, None, Auto Selected.
        Dim types() As CfgData.FS_TYPE = {CfgData.FS_TYPE.RESISTIVE, CfgData.FS_TYPE.CAPACITIVE, CfgData.FS_TYPE.VOLTS, CfgData.FS_TYPE.NONE, CfgData.FS_TYPE.AUTO_SEL}
        EDM.Cfg.fuel_sensor_type = types(cboSensorType.SelectedIndex)
        ' The calibration state is kept only for an auto-selected sensor.
        If EDM.Cfg.fuel_sensor_type <> CfgData.FS_TYPE.AUTO_SEL Then
            EDM.Cfg.FuelCalState = CfgData.FUEL_CAL_STATE.AUTO_FUEL_CAL_COMPLETE
        End If
        EDM.CfgDataChanged = True
        ' The stored readings stay; the reload shows them in the new sensor's units.
        LoadFuelData()
    End Sub

    Private Sub cboUnits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnits.SelectedIndexChanged
        If LoadingForm Or cboUnits.SelectedIndex < 0 Then Exit Sub

        ' FuelUnitsIndex asks, then converts the tank sizes, tables and alarms in EDM.Cfg. The
        ' reload shows them, and puts the box back when the user declined.
        EDM.FuelUnitsIndex = cboUnits.SelectedIndex
        LoadFuelData()
    End Sub

    ''' <summary>
    ''' Stored on EDM rather than in EDM.Cfg; SetFuelLevels divides it among the tanks in use as the
    ''' default tank size.
    ''' </summary>
    Private Sub MainSize_ValueChanged() Handles MainSize.Changed
        If LoadingForm Then Exit Sub

        EDM.MainTankSize = CInt(MainSize.Value)
        EDM.CfgDataChanged = True
    End Sub

    Private Sub AuxSize_ValueChanged() Handles AuxSize.Changed
        If LoadingForm Then Exit Sub

        ' Rounded to a whole number and not scaled by units_factor.
        EDM.Cfg.aux_tank = CInt(AuxSize.Value)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' The one low-level alarm goes to both tanks; 0 in both turns it off.
    ''' </summary>
    Private Sub cbTankAlarm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTankAlarm.CheckedChanged
        ' The value box follows the check box even while loading.
        LVLAlarm.Enabled = cbTankAlarm.Checked

        If LoadingForm Then Exit Sub

        ' Stored in the same units as the tables: 5.5 gallons becomes 55. Unticking stores 0 for
        ' both tanks.
        Dim limit As Integer = IIf(cbTankAlarm.Checked, CInt(LVLAlarm.Value * units_factor), 0)
        EDM.Cfg.LowLVLLAlarm = limit
        EDM.Cfg.LowLVLRAlarm = limit
        EDM.CfgDataChanged = True
    End Sub

    Private Sub LVLAlarm_ValueChanged() Handles LVLAlarm.Changed
        ' Edits count only while the alarm is ticked, so an unticked alarm stays 0 in EDM.Cfg.
        If LoadingForm Or Not cbTankAlarm.Checked Then Exit Sub

        EDM.Cfg.LowLVLLAlarm = CInt(LVLAlarm.Value * units_factor)
        EDM.Cfg.LowLVLRAlarm = CInt(LVLAlarm.Value * units_factor)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' The balance alarm is the largest difference between the tanks in percent; 0 turns it off.
    ''' </summary>
    Private Sub cbBalAlarm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBalAlarm.CheckedChanged
        If LoadingForm Then Exit Sub

        ' BalAlarm is stored as a rounded whole number without units_factor, and unticking stores
        ' 0.
        EDM.Cfg.FuelBalAlarm = IIf(cbBalAlarm.Checked, CInt(BalAlarm.Value), 0)
        EDM.CfgDataChanged = True
    End Sub

    Private Sub BalAlarm_ValueChanged() Handles BalAlarm.Changed
        ' As with the level alarm, changes are stored only while the box is ticked.
        If LoadingForm Or Not cbBalAlarm.Checked Then Exit Sub

        EDM.Cfg.FuelBalAlarm = CInt(BalAlarm.Value)
        EDM.CfgDataChanged = True
    End Sub

    ''' <summary>
    ''' The instrument runs the auto calibration after the configuration is saved. Begin marks it
    ''' to start; End marks it complete.
    ''' </summary>
    Private Sub btnAutoCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoCal.Click
        EDM.Cfg.FuelCalState = CfgData.FUEL_CAL_STATE.AUTO_FUEL_CAL_INIT
        EDM.CfgDataChanged = True
        ' INIT is not the complete state, so ShowAutoCal now hides Begin and shows End.
        ShowAutoCal()
    End Sub

    Private Sub btnEndAutoCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndAutoCal.Click
        EDM.Cfg.FuelCalState = CfgData.FUEL_CAL_STATE.AUTO_FUEL_CAL_COMPLETE
        EDM.CfgDataChanged = True
        ' Back to the complete state, so ShowAutoCal shows Begin again.
        ShowAutoCal()
    End Sub

End Class
