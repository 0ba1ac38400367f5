' Builds a printed report of an EDM's configuration by overriding TypesetDocument's print events.
' OnBeginPrint sets the printer, orientation, point units and document name. OnPrintPage then
' draws a border split into two columns and writes each titled section from top to bottom. The
' Format* functions turn EDM and EDM.Cfg values into text, and disp_str places that text at the
' current position, jumping to the next column once the position passes the column bottom. The
' fields ColLeft and ColRight hold the current column's edges, and disp_str and OutputGaugeData
' advance them by reference, so sections must be printed in order and each one starts wherever the
' previous one ended.
Option Strict Off
Option Explicit On 

Imports System.Globalization

Public Class CfgReport
    Inherits TypesetDocument

    ''' <summary>
    ''' Page size in points, since OnBeginPrint sets Units to POINTS: at 72 points per inch, 575 x
    ''' 742 is about 7.99" x 10.3".
    ''' </summary>
    Const DocWidth As Single = 575
    Const DocHeight As Single = 742
    Const TitleHeight As Single = 23
    ''' <summary>
    ''' Half of DocWidth, so the page holds two columns; the divider line and every column jump in
    ''' disp_str and OutputGaugeData step by this width.
    ''' </summary>
    Const ColWidth As Single = 287.5
    Const ColTop As Single = 21
    ''' <summary>
    ''' Bottom limit for column text: 742 - 21 = 721 points. Once the current Y passes it, disp_str
    ''' moves to the next column.
    ''' </summary>
    Const ColDepth As Single = DocHeight - ColTop
    Const TitleFont As String = "Arial"
    Const MonoFont As String = "Courier New"

    ''' <summary>
    ''' Edges of the column being written. disp_str and OutputGaugeData advance both by ColWidth
    ''' when a column fills, and OnPrintPage resets them before drawing.
    ''' </summary>
    Private ColLeft As Single = 0
    Private ColRight As Single = ColWidth

    ''' <summary>
    ''' Runs before pages print and sets the printer, page and default font that OnPrintPage then
    ''' works within.
    ''' </summary>
    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)

        PrinterName = EzCfgPrefs.Prefs.PrinterName
        ' Don't let things go larger than 8 1/2" x 11" 
        LandscapeOrientation = False
        Units = TYPESET_UNITS.POINTS
        FontName = "Arial" 'title font
        FontSize = 9

        DocumentName = "Configuration report for SN: " & EDM.SerialNumber

    End Sub

    ''' <summary>
    ''' Draws the whole report. Each section is a bold Arial heading followed by Courier New body
    ''' text, so that padded labels line up. Every block goes through disp_str, which writes at the
    ''' current Y and may move the column edges, so the order of calls here is the order of sections
    ''' on paper.
    ''' </summary>
    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        MyBase.OnPrintPage(e)

        Try
            LeftMargin = 10
            RightMargin = 10
            TopMargin = 10
            BottomMargin = 10

            Dim RightEdge As Single = DocWidth - 1
            Dim CurY As Single = 3 + TopMargin
            Dim str As String

            ' Reset here because disp_str and OutputGaugeData leave these advanced into the second
            ' column; ColLeft becomes 10 + 2 = 12.
            ColLeft = LeftMargin + 2
            ColRight = ColWidth

            MoveA(0, 0)

            ' border
            Box(DocHeight, DocWidth, 0.5, 0)
            ' A horizontal rule at Y 16 runs across the full width under the title. The vertical
            ' rule at X = ColWidth runs DocHeight - 16 = 726 points down from it and divides the
            ' two columns.
            MoveA(16)
            LineDraw(0.5, DocWidth, 0, 0)
            MoveA(, ColWidth)
            LineDraw(DocHeight - 16, 0.5, 0, 0)

            '           print a report title
            MoveA(15, 0)
            FontSize = 14
            FontBold = True

            ' The title and date span from ColLeft to RightEdge (574), across both columns, above
            ' ColTop where the column text begins.
            SetText("EDM Configuration Report", JUST_MODE.CENTER, ColLeft, RightEdge, Nothing, -1, False)
            FontSize = 10
            FontBold = False

            MoveA(17, 0)
            SetText(Now.ToShortDateString & " " & Now.ToShortTimeString, JUST_MODE.RIGHT, ColLeft, RightEdge, Nothing, -1, False)

            MoveA(ColTop, ColLeft)
            FontSize = 8
            FontBold = True

            ' The leading and trailing line breaks leave blank lines around the heading, since
            ' disp_str writes the whole string as one block.
            str = vbCrLf & "Aircraft" & vbCrLf & vbCrLf

            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontName = MonoFont

            ' Each label is padded to 16 characters so that values line up in the monospaced font.
            ' Underscores at either end of the tail number are trimmed.
            str = "Tail Number:    " & EDM.TailNumber.Trim("_") & vbCrLf

            str = str & "Aircraft Type:  "
            ' A missing aircraft type and an empty one both print as EXPERIMENTAL.
            If EDM.Cfg.AC_Type Is Nothing Then
                str = str & "EXPERIMENTAL"
            ElseIf EDM.Cfg.AC_Type.Length > 0 Then
                str = str & EDM.Cfg.AC_Type
            Else
                str = str & "EXPERIMENTAL"
            End If
            str = str & vbCrLf

            ' The model name's width varies. A 7-character name gets five spaces after " SN:" and
            ' any other length gets six, so a 7-letter name gives 7 + 4 + 5 = 16 characters,
            ' matching the other labels.
            Select Case EDM.ModelName.Length()
                Case 7
                    str = str & EDM.ModelName & " SN:     " & EDM.SerialNumber & vbCrLf
                Case Else
                    str = str & EDM.ModelName & " SN:      " & EDM.SerialNumber & vbCrLf
            End Select

            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)
            ' The suffix comes from the model number: 900 gives A, 930 and 931 give C, and 950
            ' gives B. Any other model blanks the string, and the line is not printed.
            str = "Part Number:    790000-"
            Select Case EDM.ModelNumber
                Case 900
                    str = str & "A"
                Case 930
                    str = str & "C"
                Case 931
                    str = str & "C"
                Case 950
                    str = str & "B"
                Case Else
                    str = ""
            End Select

            If str.Length > 0 Then
                Dim I As Integer
                Dim S As String
                ' A positive as-built option value is appended, zero-padded to three digits; for
                ' example, 7 on a model 950 prints "790000-B-007".
                If (Globals.EDM.Cfg.AsBuiltOptions > 0) Then
                    I = Globals.EDM.Cfg.AsBuiltOptions
                    S = I.ToString
                    str = str & "-" & S.PadLeft(3, "0")
                End If
                disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)
            End If

            FontBold = False
            str = ""
            ' Hobbs times print only when AutoLoad is off and each value is above zero, in
            ' fixed-point format. If none qualify, an empty string is passed to disp_str.
            If Not AutoLoad Then
                If (EDM.Engine_HOBS > 0) Then str = str & "Engine Hobbs:   " & EDM.Engine_HOBS.ToString("f") & " Hours" & vbCrLf
                If (EDM.Airframe_HOBS > 0) Then str = str & "Airframe Hobbs: " & EDM.Airframe_HOBS.ToString("f") & " Hours" & vbCrLf
                If (EDM.EDM_HOBS > 0) Then str = str & "EDM Hobbs:      " & EDM.EDM_HOBS.ToString("f") & " Hours" & vbCrLf
            End If

            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontBold = True
            FontName = TitleFont
            str = vbCrLf & "Engine Probes & Options" & vbCrLf & vbCrLf
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontName = MonoFont
            FontBold = False
            ' FormatCfgData writes part of its output itself through disp_str before returning the
            ' rest, so it must be called after this heading has been written.
            str = FormatCfgData()
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontBold = True
            FontName = TitleFont
            str = vbCrLf & "Gauge Configuration" & vbCrLf & vbCrLf
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontName = MonoFont
            FontBold = False
            ' Gauge lines are written directly by OutputGaugeData, which can move ColLeft and
            ' ColRight to the next column.
            OutputGaugeData(ColLeft, ColDepth)

            FontBold = True
            FontName = TitleFont
            str = vbCrLf & "Alarm Configuration" & vbCrLf
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontName = MonoFont
            FontBold = False
            str = FormatAlarmData()
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontBold = True
            FontName = TitleFont
            str = vbCrLf & "Calibration Settings" & vbCrLf & vbCrLf
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontName = MonoFont
            FontBold = False

            str = ""
            ' Each Try keeps the lines appended before an exception and lets the report continue,
            ' so an error in the first block still lets the second block run.
            Try
                str = str & "OAT Adjustment:   " & EDM.Cfg.oat_adj & vbCrLf
                str = str & "Original TIT:     " & _
                   IIf(EDM.Cfg.Original_TIT, "Yes", "No") & vbCrLf
                str = str & "TIT Adjustment:   "
                ' The TIT adjustment value is shown only when Original_TIT is set; otherwise the
                ' line reads "none".
                If EDM.Cfg.Original_TIT Then
                    str = str & EDM.Cfg.orig_tit
                Else
                    str = str & "none"
                End If
            Catch ex As Exception
            End Try
            Try
                str = str & vbCrLf
                str = str & "Amps Shunt:       " & EDM.Cfg.amps_shunt & vbCrLf
                str = str & "RPM FACTOR:       " & EDM.Cfg.Cylinders_For_RPM & vbCrLf
                str = str & "Rated HP:         " & EDM.Cfg.hpwr_val & vbCrLf
                str = str & "HP Constant:      " & EDM.Cfg.hp_c & vbCrLf
                ' Stored in hundredths; for example, 125 prints as 1.25.
                str = str & "Engine Constant:  " & (EDM.Cfg.eng_constant / 100).ToString("f") & vbCrLf
            Catch ex As Exception
            End Try

            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontBold = True
            FontName = TitleFont
            str = vbCrLf & "Fuel Settings" & vbCrLf & vbCrLf
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)

            FontName = MonoFont
            FontBold = False

            str = FormatFuelData()
            disp_str(str, 76, ColLeft, ColRight, ColDepth, ColWidth)
            ' Only one page is requested; no continuation page is produced.
            e.HasMorePages = False
        Catch ex As Exception
            ' Any exception raised while laying out the page is reported in a message box with its
            ' full text, and the handler then returns normally.
            MessageBox.Show(ex.ToString, "Typeset Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Gives the unit suffix for engine temperature alarms. It is chosen by EDM.EGT_in_F, not by
    ''' the Cfg.EGT_Is_F flag that FormatCfgData reports.
    ''' </summary>
    Private Function EngDegreeUnits()
        If EDM.EGT_in_F Then Return " °F"
        Return " °C"
    End Function

    ''' <summary>
    ''' Builds the engine and probe description. For piston engines it writes the engine line and
    ''' the EGT/CHT probe lists itself through disp_str, then the other-sensor list. For turbines
    ''' the engine line and sensor list go out together. The remaining settings are returned for the
    ''' caller to print.
    ''' </summary>
    Private Function FormatCfgData() As String

        Dim c As Integer
        Dim w As String = ""
        Dim eng_type As String

        ' For example, 6 cylinders with diesel and carbureted both off gives "6 cylinder fuel
        ' injected engine".
        If EDM.Cfg.Turbine_EDM Then
            eng_type = "Turbine"
        Else
            eng_type = EDM.Cylinders & " cylinder"
            If EDM.Cfg.Diesel_Enable Then eng_type = eng_type & " diesel"
            If EDM.Cfg.Carbureted Then
                eng_type = eng_type & " carbureted"
            Else
                eng_type = eng_type & " fuel injected"
            End If
        End If
        w = eng_type & " engine"
        w = w & vbCrLf

        If EDM.Cfg.Turbine_EDM Then
            w = w & "Probes & sensors: "
            If EDM.Cfg.ITT_Enable Then w = w & "ITT, "
            If EDM.Cfg.Torque_Enable Then
                w = w & "Torque"
                If EDM.Cfg.TorqueInPSI Then w = w & " in PSI"
                w = w & ", "
            End If
            If EDM.Cfg.Ng_Enable Then w = w & "Ng, "
            If EDM.Cfg.Np_Enable Then w = w & "Np, "
            If EDM.Cfg.OilT_Enable Then w = w & "OIL Temp, "
            If EDM.Cfg.OilP_Enable Then w = w & "OIL Press, "
            If EDM.Cfg.FuelF_Enable Then w = w & "Fuel Flow, "
            If EDM.Cfg.Amp1_Enable Then w = w & "AMPS1, "
            If EDM.Cfg.Amp2_Enable Then w = w & "AMPS2, "
            If EDM.Cfg.Bat1_Enable Then w = w & "VOLTS1, "
            If EDM.Cfg.Bat2_Enable Then w = w & "VOLTS2, "
        Else
            If EDM.Cfg.Carbureted Then
                Select Case EDM.Cfg.carbfilt
                    Case CfgData.CARB_FILTER.Off

                    Case CfgData.CARB_FILTER.Low
                        w = w & "with low"
                    Case CfgData.CARB_FILTER.Med
                        w = w & "with medium"
                    Case CfgData.CARB_FILTER.High
                        w = w & "with high"
                End Select
                w = w & " response carburetor data filter" & vbCrLf
            End If
            w = w & "EGT Probes: "
            ' Cylinders are numbered from 1, so index 0 of EGT_Enabled and CHT_Enabled is not
            ' listed here.
            For c = 1 To EDM.Cylinders
                If EDM.Cfg.EGT_Enabled(c) Then w = w & c & " "
            Next
            w = w & "  CHT Probes: "
            For c = 1 To EDM.Cylinders
                If EDM.Cfg.CHT_Enabled(c) Then w = w & c & " "
            Next
            w = w & vbCrLf
            disp_str(w, 76, ColLeft, ColRight, ColDepth, ColWidth)

            w = "Other probes & sensors: "
            ' With IAT enabled, the CDT probe flag is listed as CDT alongside IAT. Without IAT,
            ' the same flag is listed as CRB.
            If EDM.Cfg.IAT_Enable Then
                If EDM.Cfg.CDT_Enable Then w = w & "CDT, "
                w = w & "IAT, "
            Else
                If EDM.Cfg.CDT_Enable Then w = w & "CRB, "
            End If
            If EDM.Cfg.TIT1_Enable Then w = w & "TIT1, "
            If EDM.Cfg.TIT2_Enable Then w = w & "TIT2, "
            If EDM.Cfg.RPM_Enable Then w = w & "RPM, "
            If EDM.Cfg.MAP_Enable Then w = w & "MAP, "
            If EDM.Cfg.OilT_Enable Then w = w & "OIL Temp, "
            If EDM.Cfg.OilP_Enable Then w = w & "OIL Press, "
            If EDM.Cfg.FuelF_Enable Then w = w & "Fuel Flow, "
            If EDM.Cfg.Differential_Fuel_Enable Then w = w & "Differential Fuel Flow, "
            If EDM.Cfg.Amp1_Enable Then w = w & "AMPS1, "
            If EDM.Cfg.Amp2_Enable Then w = w & "AMPS2, "
            If EDM.Cfg.Bat1_Enable Then w = w & "VOLTS1, "
            If EDM.Cfg.Bat2_Enable Then w = w & "VOLTS2, "
        End If

        ' Removes the trailing ", " left by the last list entry, so "ITT, Ng, " becomes "ITT, Ng".
        w = w.Trim.Trim(",")

        disp_str(w, 76, ColLeft, ColRight, ColDepth, ColWidth)

        w = ""
        ' Transducer codes 1 to 5 map to their wiring and range, and any other code prints empty
        ' parentheses. The line break below is added even when fuel pressure is off, which leaves
        ' a blank line.
        If EDM.Cfg.FuelP_Enable Then
            w = w & "FP" & EDM.Cfg.FPTransducer & " fuel pressure transducer ("
            Select Case EDM.Cfg.FPTransducer
                Case 1
                    w = w & "2-wire 0-40 PSI"
                Case 2
                    w = w & "4-wire 0-40 PSI"
                Case 3
                    w = w & "2-wire 0-150 PSI"
                Case 4
                    w = w & "4-wire 0-100 PSI"
                Case 5
                    w = w & "4-wire 0-200 PSI"
            End Select
            w = w & ")"
        End If
        w = w & vbCrLf

        If EDM.Cfg.OAT_Enable Then
            If EDM.Cfg.OAT_Is_F Then
                w = w & "OAT in °F"
            Else
                w = w & "OAT in °C"
            End If
            w = w & vbCrLf
        End If

        If EDM.Cfg.EGT_Is_F Then
            w = w & "Engine temps in °F"
        Else
            w = w & "Engine temps in °C"
        End If
        w = w & vbCrLf

        If EDM.Cfg.EGT_In_Ones Then
            w = w & "EGT resolution 1's"
        Else
            w = w & "EGT resolution 10's"
        End If
        w = w & vbCrLf

        w = w & "Autoscan rate: " & EDM.Cfg.scanrate & vbCrLf
        w = w & "Datalog rate: " & EDM.Cfg.rectime & vbCrLf

        w = w & "GPS fuel data: "
        ' Codes 0 and 5 both print "none", and codes outside 0 to 6 leave the value blank.
        Select Case EDM.Cfg.gpscode
            Case 0, 5 : w = w & "none"
            Case 1 : w = w & "1. Garmin (Miniflow format)"
            Case 2 : w = w & "2. Allied Signal(B) - Waypoint"
            Case 3 : w = w & "3. Arnav/El fuel data"
            Case 4 : w = w & "4. Allied Signal(C)"
            Case 6 : w = w & "6. Garmin (430 / 530 - Waypoint)"
        End Select
        w = w & vbCrLf

        w = w & "Fuel used totals: " & IIf(EDM.Cfg.Trip_Fuel_Mode, "Trip", "Flight") & vbCrLf

        Return w

    End Function

    ''' <summary>
    ''' Builds alarm limit lines for the enabled sensors. Limits stored in tenths are divided by 10
    ''' and shown with one decimal through an en-US number format, so the decimal point does not
    ''' depend on the current culture.
    ''' </summary>
    Private Function FormatAlarmData() As String

        Dim w As String = ""
        Dim oal As Object
        Dim div As Integer = 10

        Dim n As NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat
        n.NumberDecimalDigits = 1

        ' Fuel amounts are in tenths unless units_idx is above zero. For example, low_rem 125
        ' prints 12.5 with div 10 and 125 with div 1.
        If EDM.Cfg.units_idx > 0 Then div = 1

        If EDM.Cfg.Amp1_Enable Or EDM.Cfg.Amp2_Enable Then w = w & "High AMPS alarm:  " & EDM.Cfg.amp_lim & " A" & vbCrLf
        If EDM.Cfg.Bat1_Enable Or EDM.Cfg.Bat2_Enable Then
            ' For example, bat_hi 145 prints "14.5 V".
            w = w & "High BATT alarm:  " & (EDM.Cfg.bat_hi / 10).ToString("F", n) & " V" & vbCrLf
            w = w & "Low BATT alarm:   " & (EDM.Cfg.bat_lo / 10).ToString("F", n) & " V" & vbCrLf
        End If

        'FP is a special case due to PSI vs. counts
        If EDM.Cfg.FuelP_Enable Then
            ' Transducers 3 to 5 with FullVersion above 107827 print whole PSI. Otherwise the
            ' limit is in tenths, so fp_hi 350 prints 35.0.
            If EDM.Cfg.FPTransducer > 2 And EDM.FullVersion > 107827 Then
                w = w & "High FP alarm:    " & EDM.Cfg.fp_hi & " PSI" & vbCrLf
                w = w & "Low FP alarm:     " & EDM.Cfg.fp_lo & " PSI" & vbCrLf
            Else
                w = w & "High FP alarm:    " & (EDM.Cfg.fp_hi / 10).ToString("F", n) & " PSI" & vbCrLf
                w = w & "Low FP alarm:     " & (EDM.Cfg.fp_lo / 10).ToString("F", n) & " PSI" & vbCrLf
            End If
        End If

        If EDM.Cfg.OilP_Enable Then
            w = w & "High Oil-P alarm: " & EDM.Cfg.oilp_hi & " PSI" & vbCrLf
            w = w & "Low Oil-P alarm:  " & EDM.Cfg.oilp_lo & " PSI" & vbCrLf
        End If
        If EDM.Cfg.OilT_Enable Then
            w = w & "High Oil-T alarm: " & EDM.Cfg.oilt_hi & EngDegreeUnits() & vbCrLf
            w = w & "Low Oil-T alarm:  " & EDM.Cfg.oilt_lo & EngDegreeUnits() & vbCrLf
        End If

        w = w & "Low fuel alarm:   " & EDM.Cfg.low_rem / div & " " & EDM.FuelUnits & vbCrLf
        w = w & "Endurance alarm:  " & EDM.Cfg.low_end & " minutes" & vbCrLf
        If EDM.Cfg.FuelF_Enable Then
            w = w & "Low FF alarm:     " & EDM.Cfg.ff_lo / div & " " & EDM.FuelUnits & " / hour" & vbCrLf
        End If

        ' Turbine mode reports the ITT, torque, Ng and Np limits; otherwise the piston limits
        ' below are reported.
        If TurbineMode() Then
            oal = EDM.GetLowLimit(TURB_DATA.Np_IDX)
            If EDM.Cfg.ITT_Enable Then w = w & "High ITT alarm:   " & EDM.Cfg.ITT_lim & EngDegreeUnits() & vbCrLf
            If EDM.Cfg.Torque_Enable Then w = w & "High Torque alarm:" & (EDM.Cfg.Torque_lim / 10).ToString("F", n) & vbCrLf
            If EDM.Cfg.Ng_Enable Then
                w = w & "High Ng alarm:    " & (EDM.Cfg.Ng_hi_lim / 10).ToString("F", n) & vbCrLf
                w = w & "Low Ng alarm:     " & (EDM.Cfg.Ng_lo_lim / 10).ToString("F", n) & vbCrLf
            End If
            If EDM.Cfg.Np_Enable Then w = w & "High Np alarm:    " & EDM.Cfg.Np_lim & " RPM"
        Else
            If EDM.Cfg.RPM_Enable Then w = w & "High RPM alarm:   " & EDM.Cfg.rpm_lim & " RPM" & vbCrLf
            If EDM.Cfg.MAP_Enable Then w = w & "High MAP alarm    " & (EDM.Cfg.map_lim / 10).ToString("F", n) & " In. Hg. abs." & vbCrLf

            ' hi_tit serves both the TIT and the EGT alarm. It is labelled TIT when either TIT
            ' probe is enabled, or else EGT when EGT_Enabled(0) is set.
            If EDM.Cfg.CHT_Enabled(0) Then w = w & "High CHT alarm:   " & EDM.Cfg.hi_cht & EngDegreeUnits() & vbCrLf
            If EDM.Cfg.TIT1_Enable Or EDM.Cfg.TIT2_Enable Then
                w = w & "High TIT alarm:   " & EDM.Cfg.hi_tit & EngDegreeUnits() & vbCrLf
            ElseIf EDM.Cfg.EGT_Enabled(0) Then
                w = w & "High EGT alarm:   " & EDM.Cfg.hi_tit & EngDegreeUnits() & vbCrLf
            End If
            ' The CDT limit line is added only when EDM.Version is above 106.
            If EDM.Version > 106 Then
                If EDM.Cfg.CDT_Enable Then w = w & "High CDT alarm:   " & EDM.Cfg.cdt_limit & EngDegreeUnits() & vbCrLf
            End If
            w = w & "EGT diff alarm:   " & EDM.Cfg.egt_dif & EngDegreeUnits() & vbCrLf
            w = w & "Shock cool alarm: " & EDM.Cfg.hi_cld & EngDegreeUnits() & " / min." & vbCrLf
        End If

        Return w

    End Function

    ''' <summary>
    ''' Prints one description line per gauge index, 0 to 13. Because col_left is ByRef, a column
    ''' move made here reaches the caller's ColLeft, while ColRight is advanced directly on the
    ''' field.
    ''' </summary>
    Private Sub OutputGaugeData(ByRef col_left As Single, ByVal BottomY As Single)

        'Depending on what's installed in the EDM-700 and what has
        'been bought from OEM, the condition and placement of a 
        'particular gauge might be different for each aircraft.
        'Here we can print that out so you'll know availability
        'and location.

        Dim I As Object
        Dim G As Gauge
        Dim OutStr As String

        For I = 0 To 13
            ' An exception on one gauge skips only that gauge.
            Try
                G = EDM.GetGauge(I)
                OutStr = G.Description & vbCrLf
                disp_str(OutStr, 76, col_left, ColRight, ColDepth, ColWidth)
                ' Moves to the next column once Y is within 36 points of BottomY; with ColDepth,
                ' that threshold is 721 - 36 = 685.
                If GetCurrentY > (BottomY - 36) Then
                    col_left = col_left + ColWidth
                    ColRight = ColRight + ColWidth
                    MoveA(ColTop, col_left)
                End If

            Catch ex As Exception
            End Try
        Next I


    End Sub

    ''' <summary>
    ''' Formats one fuel-level calibration row. idx arrives as a string and, with Option Strict off,
    ''' is compared numerically. The reading is scaled by sensor type and the value by fuel units,
    ''' and each is padded to six characters so the rows line up.
    ''' </summary>
    Private Function FormatRdg(ByVal idx As String, ByVal rdg_str As String, ByVal lvl As CfgData.f_lvl_struct) As Object

        Dim fmt As String = ""
        Dim ret_str As String = ""

        Dim val_str As String
        Dim n As NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat


        Select Case EDM.Cfg.fuel_sensor_type
            Case CfgData.FS_TYPE.NONE
                fmt = "n/a".PadRight(6)
            Case CfgData.FS_TYPE.BOTH, CfgData.FS_TYPE.AUTO_SEL
                fmt = (lvl.rdg).ToString.PadRight(6)
            Case CfgData.FS_TYPE.CAPACITIVE
                fmt = (lvl.rdg).ToString.PadRight(6)
            ' Resistive readings are divided by 10 with one decimal, so 1234 gives "123.4".
            ' Voltage readings are divided by 1000 with three decimals, so 2500 gives "2.500".
            Case CfgData.FS_TYPE.RESISTIVE
                n.NumberDecimalDigits = 1
                fmt = (lvl.rdg / 10).ToString("F", n).PadRight(6)
            Case CfgData.FS_TYPE.VOLTS
                n.NumberDecimalDigits = 3
                fmt = (lvl.rdg / 1000).ToString("F", n).PadRight(6)
            Case Else
        End Select

        ' With FuelUnitsIndex 0 the value is in tenths, so 255 prints 25.5; other units print the
        ' raw value.
        Select Case EDM.FuelUnitsIndex
            Case 0
                n.NumberDecimalDigits = 1
                val_str = (lvl.val / 10).ToString("F", n).PadRight(6)
            Case Else
                val_str = (lvl.val).ToString.PadRight(6)
        End Select

        ' The first point is labelled Empty and the last Full, and all labels have the same width.
        ' With a single point, index 0 is labelled Empty.
        If idx = 0 Then
            ret_str = ret_str & "*    Empty:         "
        ElseIf idx = EDM.Cfg.fuel_sensor_pts - 1 Then
            ret_str = ret_str & "*    Full:          "
        Else
            ret_str = ret_str & "*                   "
        End If

        ' The row is label, reading, unit label from FormatFuelData, value and fuel units, for
        ' example "*    Empty:         123.4 Ohms   25.5  " followed by the units name.
        Return (ret_str & fmt & rdg_str & val_str & _
            EDM.FuelUnits & vbCrLf)


    End Function


    ''' <summary>
    ''' Builds the fuel section: tank sizes, K-factors, sensor type and units, the optional low-tank
    ''' and balance alarms, then one calibration row per point for each tank via FormatRdg.
    ''' </summary>
    Private Function FormatFuelData() As String

        Dim ord_idx As Integer

        Dim str As String = ""
        Dim fmt As String = ""
        Dim type_str As String = "unknown"
        Dim div As Integer = 10

        If EDM.Cfg.units_idx > 0 Then div = 1

        ' BOTH, AUTO_SEL and NONE leave the unit label empty and the type "unknown".
        Select Case EDM.Cfg.fuel_sensor_type
            Case CfgData.FS_TYPE.CAPACITIVE : fmt = "Hz     " : type_str = "Capacitive"
            Case CfgData.FS_TYPE.RESISTIVE : fmt = "Ohms   " : type_str = "Resistive"
            Case CfgData.FS_TYPE.VOLTS : fmt = "Volts  " : type_str = "Voltage"
        End Select

        str = str & "Main tank usable:   " & EDM.MainTankSize.ToString.PadRight(4) & EDM.FuelUnits & vbCrLf
        str = str & "Aux tank usable:    " & EDM.Cfg.aux_tank.ToString.PadRight(4) & EDM.FuelUnits & vbCrLf
        str = str & "K-Factor 1:         " & EDM.Cfg.kf1 & vbCrLf
        str = str & "K-Factor 2:         " & EDM.Cfg.kf2 & vbCrLf
        str = str & "Level sensor type:  " & type_str & vbCrLf
        str = str & "Fuel units:         " & EDM.FuelUnits & vbCrLf

        ' The two alarm lines are added only when FullVersion is above 107775.
        If EDM.FullVersion > 107775 Then
            str = str & "Low Tank alarm:     "
            ' Zero prints n/a. Values 1 to 254 are scaled by div, so 40 with div 10 prints "4"
            ' plus the units. 255 leaves the value blank after the label.
            If EDM.Cfg.LowLVLLAlarm Then
                If EDM.Cfg.LowLVLLAlarm > 0 And EDM.Cfg.LowLVLLAlarm < 255 Then
                    str = str & (CDbl(EDM.Cfg.LowLVLLAlarm) / div).ToString & " " & EDM.FuelUnits
                End If
            Else
                str = str & "n/a"
            End If
            str = str & vbCrLf
            str = str & "Fuel Balance alarm: "
            If EDM.Cfg.FuelBalAlarm > 0 Then
                str = str & EDM.Cfg.FuelBalAlarm & " % difference"
            Else
                str = str & "n/a"
            End If
            str = str & vbCrLf
        End If
        
        str = str & vbCrLf
        str = str & "Left Tank:" & vbCrLf
        ' Rows run from 0 to fuel_sensor_pts - 1, so with zero points only the tank heading
        ' prints.
        For ord_idx = 0 To EDM.Cfg.fuel_sensor_pts - 1
            str = str & FormatRdg(ord_idx, fmt, EDM.Cfg.lvl_lft(ord_idx))
        Next ord_idx
        str = str & vbCrLf
        str = str & "Right Tank:" & vbCrLf
        For ord_idx = 0 To EDM.Cfg.fuel_sensor_pts - 1
            str = str & FormatRdg(ord_idx, fmt, EDM.Cfg.lvl_rht(ord_idx))
        Next ord_idx
        str = str & vbCrLf

        Return str

    End Function


    ''' <summary>
    ''' Starts at the current FontSize and shrinks by 0.5 point while SetText, with its last
    ''' argument True, returns True, stopping once the size drops below 3. It then draws str one
    ''' character height down at the chosen size and restores Y, leaving the caller's vertical
    ''' position unchanged. It returns the size used; for example, 8 after two shrinks gives 7.
    ''' </summary>
    Private Function disp_val(ByRef str As String, ByVal jmode As String, ByRef col_left As Single, ByRef right As Single) As Single

        Dim out_str As String

        Dim CH As Single = TextHeight("A", Nothing, 0)

        Dim err_flag As Boolean = False
        Dim SaveY As Single = GetCurrentY
        Dim Cntr As Single = FontSize

        Do Until err_flag
            out_str = str
            If SetText(out_str, jmode, col_left, right, Nothing, Cntr, True) Then
                Cntr = Cntr - 0.5
                If Cntr < 3 Then Exit Do
            Else
                err_flag = True
            End If
        Loop

        out_str = str
        MoveA(, col_left)
        MoveR(CH)
        SetText(out_str, jmode, col_left, right, Nothing, Cntr, False)
        MoveA(SaveY)

        Return Cntr

    End Function

    ''' <summary>
    ''' Steps down 0.85 of a character height and writes str between col_left and right. While
    ''' SetText returns True it steps down again and retries. Once Y passes bottom, it shifts both
    ''' edges by col_width and restarts at ColTop, or stops without writing if col_width is 0. The
    ''' edges are Integer, so Single column positions are rounded on the way in and the rounded
    ''' values are copied back.
    ''' </summary>
    Private Sub disp_str(ByRef str As String, ByVal jmode As String, ByRef col_left As Integer, ByRef right As Integer, Optional ByRef col_depth As Integer = 0, Optional ByRef col_width As Integer = 0)

        Dim err_flag As Boolean = True

        ' Stored as Integer, so a text height of 10 gives 8.5, which rounds to 8.
        Dim CH As Integer = TextHeight("A", Nothing, 0) * 0.85
        Dim yy As Integer = GetCurrentY
        Dim bottom As Integer = DocHeight

        ' Without col_depth, the full page height of 742 is the limit.
        If col_depth > 0 Then bottom = col_depth

        Do While err_flag
            MoveA(, col_left)
            If GetCurrentY > bottom Then
                If col_width > 0 Then
                    col_left = col_left + col_width
                    right = right + col_width
                    MoveA(ColTop, col_left)
                Else
                    Exit Do
                End If
            End If
            MoveR(CH)
            err_flag = SetText(str, jmode, col_left, right, Nothing, -1, False)
        Loop

    End Sub


End Class
