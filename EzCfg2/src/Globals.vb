''' <summary>
''' Holds the shared state and lookup logic for a multi-page wizard form that works through the
''' global EDM object. Its events are routed to whichever wizard page is current, and the gauge
''' helpers translate between label strings, several parallel index enums, and per-gauge limits,
''' units, step sizes and primary flags. Many helpers first call TurbineMode, which decides whether
''' an integer index is read as a TURB_DATA value or as an MFD_MAP_IDX or EngArg value, so the same
''' number names different gauges in the two modes. The label arrays and step tables are positional
''' and must stay in step with their enums. A debug window created on first use is shared by the
''' debug and status output routines.
''' </summary>
Module Globals
    ''' <summary>
    ''' Global variable containing the user preferences for this application.
    ''' </summary>
    Public EzCfg As New EzCfgPrefs()
    Public Dflt As New Defaults()

    ''' <summary>
    '''  Our global EDM Interface wrapper tool.
    ''' </summary>
    Public WithEvents EDM As New EDM9xx

    ''' <summary>
    ''' Sends a status line from the EDM object to the page on screen. Only the CABLE_UP
    ''' (WizConnect) and FINISH_UP (WizSave) pages receive it in a Status box, so on any other page
    ''' the text reaches only StatusOut. The copy given to the page gets a trailing vbCrLf; the copy
    ''' given to StatusOut does not.
    ''' </summary>
    Private Sub EDM_StatusChanged(ByVal status As String) Handles EDM.StatusChanged
        If PageIndex = PageNames.CABLE_UP Then
            Dim wc As WizConnect = Pages(PageNames.CABLE_UP)
            wc.Status = status + vbCrLf
        ElseIf PageIndex = PageNames.FINISH_UP Then
            Dim wc As WizSave = Pages(PageNames.FINISH_UP)
            wc.Status = status + vbCrLf
        End If
        StatusOut(status)
        ' DoEvents lets the form repaint and process input while the code that raised the event is
        ' still busy; without it the new text might not be painted until that code returns.
        Application.DoEvents()
    End Sub
    Private Sub EDM_ProgressBarChanged(ByVal value As Integer) Handles EDM.ProgressBarChanged
        If PageIndex = PageNames.CABLE_UP Then
            Dim wc As WizConnect = Pages(PageNames.CABLE_UP)
            ' ProgressBar.Value rejects values outside Minimum..Maximum with an exception, so the
            ' reported value is clamped first. With a 0..100 bar, 120 becomes 100 and -5 becomes
            ' 0. The same clamp is applied to SaveProgress on the FINISH_UP page.
            wc.ProgressBar1.Value = Math.Max(wc.ProgressBar1.Minimum, Math.Min(value, wc.ProgressBar1.Maximum))
        End If
        If PageIndex = PageNames.FINISH_UP Then
            Dim wc As WizSave = Pages(PageNames.FINISH_UP)
            wc.SaveProgress.Value = Math.Max(wc.SaveProgress.Minimum, Math.Min(value, wc.SaveProgress.Maximum))
        End If
        Application.DoEvents()
    End Sub
    ' The EDM Config received or sent notice changes to a flag
    ' that is displayed by the wizards interface...
    Private Sub EDM_CfgChanged(ByVal value As Boolean) Handles EDM.CfgChanged
        ' The Try swallows any failure in setting the label, such as WizardForm not yet being
        ' assigned, so this handler does not throw back into the EDM object's event.
        Try
            WizardForm.lblChanged.Visible = value
        Catch ex As Exception
        End Try
    End Sub

    ' Used to maintain our list of Pages in the Wizard...
    Public Pages(PageNames.MAX_PAGES) As UserControl
    ''' <summary>
    ''' PageIndex holds the PageNames value of the page being shown, and the EDM event handlers test
    ''' it to choose a target. Pages, declared with upper bound PageNames.MAX_PAGES (13), has 14
    ''' slots, one per PageNames member including the sentinel. The handlers cast Pages(CABLE_UP) to
    ''' WizConnect and Pages(FINISH_UP) to WizSave, so those slots must hold those page types.
    ''' </summary>
    Public PageIndex As Integer = PageNames.WELCOME
    Public WizardForm As Wizard

    ''' <summary>
    ''' Displays status message in the body of the Status bar.
    ''' </summary>
    ''' <param name="msg">New status bar message.</param>
    ''' <returns>Nothing</returns>
    Public Function UpdateStatus(ByRef msg As String)
        ' WizardForm must already be assigned, because this line has no Try; calling it earlier
        ' raises a NullReferenceException to the caller.
        WizardForm.StatusBar1.Text = msg
    End Function
    ''' <summary>
    ''' In certain cases an EDM configuration cannot be changed.  Called before applying user
    ''' entered Aircraft configuration, we check flags here...
    ''' </summary>
    ''' <returns>Status code True= cannot change</returns>
    Public Function PrimaryCfgLocked() As Boolean
        ' AutoLoad is checked first, so an automatic load is not blocked even on a primary
        ' configuration; otherwise the lock follows EDM.Cfg.IsPrimary. Any exception while reading
        ' those values falls through to False, meaning unlocked. Example: with AutoLoad False and
        ' IsPrimary True, the result is True.
        Try
            If AutoLoad Then Return False
            If EDM.Cfg.IsPrimary Then Return True
        Catch ex As Exception
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Debugging levels (flags).
    ''' </summary>
    Public Enum DBGLVL
        ' TELVERIA EDM designators.  Client software is expected to support
        ' the basic capabilities indicated in the coumentation.  Software
        ' developers who want to use their software with the TELVERIA Factory service
        ' logging tools, or with other EZ-CFG applications, will need to register 
        ' their designator with TELVERIA.

        CALIBRATION_DISPLAY = &H2
        ''' <summary>
        ''' Each member is one distinct bit (&amp;H2, &amp;H80, &amp;H400, &amp;H1000, &amp;H2000,
        ''' &amp;H4000), so several levels can be combined with Or and tested one at a time with
        ''' And.
        ''' </summary>
        FACTORY_CALIBRATION = &H80              ' Conditions the calibration display


        TELVERIA_DEBUGGING = &H400                  ' Debugging message level
        ACTYPE_RESET = &H1000                  ' Default EDM 'new after key swap' state
        TELVERIA_DEBUGGING2 = &H2000                ' Debugging message level
        TELVERIA_DEVELOPER = &H4000
    End Enum

    ''' <summary>
    ''' Eight single-bit flags run from &amp;H1 to &amp;H80, so a full set fits in one byte;
    ''' &amp;HFF has all eight bits set.
    ''' </summary>
    Public Enum DP_Flags
        DP_BIT = &H1
        GDIR_BIT = &H2
        CZ_BIT = &H4
        ZF_BIT = &H8
        UBLINK_BIT = &H10
        LBLINK_BIT = &H20
        ENGTEMP_BIT = &H40
        AIRTEMP_BIT = &H80
    End Enum

    ''' <summary>
    ''' Members number the wizard pages from 0 (WELCOME) to 12 (READY_TO_SAVE). MAX_PAGES, 13, is
    ''' the count and sizes the Pages array. Reordering the members changes which Pages slot each
    ''' name reaches.
    ''' </summary>
    Public Enum PageNames
        WELCOME
        CABLE_UP
        EDM_READY
        AIRCRAFT_INFO
        PROBE_CFG
        DISPLAY_CFG
        ALARM_INFO
        CAUTION_INFO
        CAL_INFO
        FUEL_CFG
        LCD_CFG
        FINISH_UP
        READY_TO_SAVE
        MAX_PAGES
    End Enum


    ' Managed Piston Display Units...
    Public MPG_Strs() As String = {MPG_LABEL, MPP_LABEL, MPL_LABEL, MPK_LABEL}

    ''' <summary>
    ''' AutoLoad changes behaviour elsewhere in this module: PrimaryCfgLocked returns False while it
    ''' is set, and DbgOut writes nothing while it is True. The cl-prefixed fields that follow are
    ''' plain shared values; several start at -1 rather than 0.
    ''' </summary>
    Public AutoLoad As Boolean = False
    Public AutoMAPCal As Boolean = False
    Public clDoReset As Boolean = True
    Public clAutoSN As Integer = 0
    Public clAutoTailNo As String = ""
    Public clPrimaryCfgID As Integer = 0
    Public clOAT As Integer = 0
    Public clFuelPressureSensor As Integer = -1
    Public clFuelLevelSensorTyp As Integer = -1
    ''' <summary>
    ''' clLTL and clRTL are declared with upper bound 9, giving ten Integer elements each, at
    ''' indices 0 to 9.
    ''' </summary>
    Public clLTL(9) As Integer
    Public clRTL(9) As Integer
    Public clMainTank As Integer = -1
    Public clAuxTank As Integer = -1
    Public clFuelUnits As Integer = -1
    Public clCylinders As Integer = 0
    Public clEngTempInC As Boolean = False
    Public clKF1 As Integer = 0
    Public clKF2 As Integer = 0
    Public clIAT As Boolean = False
    Public clCDT As Boolean = False
    Public clTIT2 As Boolean = False
    Public clAMP2 As Boolean = False
    Public clBUS2 As Boolean = False
    Public clShunt As Integer = 0
    Public clDifferentialFF As Boolean = False
    Public clRFactor As Integer = 0

    Public clOptionSet As String = ""
    Public clOptionSetDBPath As String = ""
    Public clPartNo As String = ""
    Public clLEng As Boolean = False
    Public clREng As Boolean = False

    ''' <summary>
    ''' Each code is &amp;HC0 plus a three-bit colour number. ColorLookup reads only the low three
    ''' bits, so TELVERIA_RED, &amp;HC3 And 7 = 3, decodes to Red.
    ''' </summary>
    Public Const TELVERIA_CLEAR As Integer = &HC0
    Public Const TELVERIA_GREEN As Integer = &HC1
    Public Const TELVERIA_YELLOW As Integer = &HC2
    Public Const TELVERIA_RED As Integer = &HC3
    Public Const TELVERIA_WHITE As Integer = &HC4
    Public Const TELVERIA_BLUE As Integer = &HC5

    ''' <summary>
    ''' When True, TurbineMode returns False whatever the EDM configuration says, so each helper
    ''' here that calls TurbineMode takes its piston branch.
    ''' </summary>
    Public KeyMaker As Boolean = False

    ''' <summary>
    ''' Members are auto-numbered 0, 1 and 2 in the listed order; PrimaryKey starts at NON_PRIMARY
    ''' (0).
    ''' </summary>
    Enum PRIMARY_VAL
        NON_PRIMARY     ' Bit Clear
        READ_ONLY       ' Primary, non-changeable value
        READ_WRITE      ' Primary, but changeable value
    End Enum
    Public PrimaryKey As PRIMARY_VAL = PRIMARY_VAL.NON_PRIMARY
    ''' <summary>
    ''' Stored as a Byte and numbered 0 (NONE) to 3 (EXPERIMENTAL); CfgKeyType starts at NONE.
    ''' </summary>
    Enum KEY_TYPE As Byte
        NONE
        PRIMARY
        TSO_ONLY
        EXPERIMENTAL
    End Enum

    Public CfgKeyType As KEY_TYPE = KEY_TYPE.NONE

    ' In line with EDM 720/730 interworking ids (see docs).
    Enum FACTORY_LOG_TYPE
        ''' <summary>
        ''' MFR_LOG is set to 2 and the next members count on from it, so TSO_CFG_LOG is 3 and
        ''' KEY_CFG_LOG is 4.
        ''' </summary>
        MFR_LOG = 2
        TSO_CFG_LOG
        KEY_CFG_LOG
    End Enum

    Public Help As New HelpForm()
    ''' <summary>
    ''' Dbg is created on first use by DbgOut or StatusOut and shared by both, so one window
    ''' receives both debug and status text. Each routine resets it to Nothing after a failure, so
    ''' the next call builds a new window.
    ''' </summary>
    Public Dbg As DbgMsg
    Public ConfigurationReport As New CfgReport()
    Public clPressure As Double = -1

    ' AMPS does not display negative numbers.
    Public Const AMPS_LABEL As String = "AMPS"
    Public Const AMPS1_LABEL As String = "GEN AMPS"
    Public Const AMPS2_LABEL As String = "BAT AMPS"
    Public Const END_LABEL As String = "ENDURNCE"
    Public Const FF_LABEL As String = "FUEL-FLW"
    Public Const FP_LABEL As String = "FUEL-P"
    Public Const ENG_FP_LABEL As String = "ENG F-P"
    Public Const HP_LABEL As String = "HP"
    Public Const ITT_LABEL As String = "ITT"
    Public Const LVLL_LABEL As String = "LEFT"
    Public Const LVLR_LABEL As String = "RIGHT"
    Public Const FORWARD_TANK_LABEL As String = "FORWARD"
    Public Const AFT_TANK_LABEL As String = "AFT"
    Public Const LTANK_LABEL As String = "L-TANK"
    Public Const RTANK_LABEL As String = "R-TANK"
    Public Const MPG_LABEL As String = "MPG"
    Public Const MPK_LABEL As String = "MPK"
    Public Const MPP_LABEL As String = "MPP"
    Public Const MPL_LABEL As String = "MPL"
    Public Const Ng_LABEL As String = "Ng"
    Public Const Np_LABEL As String = "Np PROP"
    Public Const OAT_LABEL As String = "OAT"
    Public Const OILT_LABEL As String = "OIL-T"
    Public Const OILP_LABEL As String = "OIL-P"
    Public Const POWER_LABEL As String = "POWER"
    Public Const REM_LABEL As String = "FUEL REM"
    Public Const REQ_LABEL As String = "FUEL REQ"
    Public Const RES_LABEL As String = "FUEL RES"
    Public Const TORQUE_LABEL As String = "TORQUE"
    Public Const USD_LABEL As String = "FUEL USD"
    Public Const BATT_LABEL As String = "VOLTS"
    Public Const BATT1_LABEL As String = "BUS-V"
    Public Const BATT2_LABEL As String = "ALT-V"
    Public Const CDT_LABEL As String = "CDT"
    Public Const CRB_LABEL As String = "CRB"
    Public Const CHT_LABEL As String = "CHT"
    Public Const CLD_LABEL As String = "CLD"
    Public Const DIF_LABEL As String = "DIF"
    Public Const EGT_LABEL As String = "EGT"
    Public Const HCHT_LABEL As String = "HCHT"
    Public Const IAT_LABEL As String = "IAT"
    Public Const RPM_LABEL As String = "RPM"
    Public Const TIT_LABEL As String = "TIT"
    Public Const MAP_LABEL As String = "MAP"
    Public Const LFT_MAIN_LABEL As String = "LFT MAIN"
    Public Const LFT_AUX_LABEL As String = "LFT AUX"
    Public Const RHT_MAIN_LABEL As String = "RHT MAIN"
    Public Const RHT_AUX_LABEL As String = "RHT AUX"

    ''' <summary>
    ''' The EDM930 Map Index defines the names and data source for every available gauge.  As new gauges
    ''' are added to this table, all applications using those gauges are expected to add support for
    ''' them...
    ''' </summary>
    Enum MFD_MAP_IDX As Integer
        ' Order must closely resemble the 9x8 display
        AMPS_MAP_IDX        ' Unit 1
        ''' <summary>
        ''' Member values run from AMPS_MAP_IDX = 0 to RES_MAP_IDX = 25 and are positional.
        ''' PISTON_LBL, LEFT_TWIN_LBL, RIGHT_TWIN_LBL and the PistonState step table in GetLimitStep
        ''' hold one entry per member in this order, so a new member must be inserted at the same
        ''' position in each of them. For example, FF_MAP_IDX is 7 and PISTON_LBL(7) is FUEL-FLW.
        ''' </summary>
        BAT_MAP_IDX         ' Unit 2
        CDT_MAP_IDX         ' CDT or CRB  (CRB is displayed based on CRB_Enable only)
        CHT_MAP_IDX         ' Highest CHT
        CLD_MAP_IDX         ' CLD
        DIF_MAP_IDX
        EGT_MAP_IDX         ' Highest EGT
        FF_MAP_IDX          ' Fuel Flow
        FUELP_MAP_IDX       ' Fuel Pressure
        HCHT_MAP_IDX
        HP_MAP_IDX
        IAT_MAP_IDX         ' Instament Air Temp
        LTL_MAP_IDX         ' Fuel At Left Tank
        RTL_MAP_IDX         ' Fuel At Right Tank
        MAP_MAP_IDX
        OAT_MAP_IDX
        OIL_MAP_IDX         ' Oil Temperature
        OILP_MAP_IDX        ' Oil Pressure
        REM_MAP_IDX         ' Fuel remaining (current units)
        RPM_MAP_IDX         ' RPM
        TIT_MAP_IDX
        USD_MAP_IDX         ' Fuel used (current units)
        END_MAP_IDX         ' Engine Endurance (current units)
        MPG_MAP_IDX         ' Engine Relative Power (current units)
        REQ_MAP_IDX         ' Fuel required to reach destination (current units)
        RES_MAP_IDX         ' Fuel REMAINING at destanation (preset XXXX current units)
        ''' <summary>
        ''' MAX_MAP_IDX equals 26, the number of gauges above it. INVALID is &amp;HFF (255), outside
        ''' that range, and is what GetGauge passes for an unrecognised piston label.
        ''' </summary>
        MAX_MAP_IDX         ' Must also be the first Turbine Index
        INVALID = &HFF
    End Enum


    ' The order of this Enum must reflect the display order with Page 1 following
    ' the page 0 order.
    Public Enum DisplayMap As Byte
        ''' <summary>
        ''' DisplayMap is a separate, finer numbering that splits channels out: CHT1 to CHT9, EGT1
        ''' to EGT9, two amps and two bus entries. Values are positional: AMPS1_MAP_IDX is 0,
        ''' CDT_MAP_IDX is 10 and EGT9_MAP_IDX is 45, and inserting a member shifts every later
        ''' value.
        ''' </summary>
        AMPS1_MAP_IDX
        AMPS2_MAP_IDX
        BUS1_MAP_IDX
        BUS2_MAP_IDX
        CHT1_MAP_IDX
        CHT2_MAP_IDX
        CHT3_MAP_IDX
        CHT4_MAP_IDX
        CHT5_MAP_IDX
        CHT6_MAP_IDX
        CDT_MAP_IDX
        CLD_MAP_IDX
        C_H_MAP_IDX
        DIF_MAP_IDX
        EGT1_MAP_IDX
        EGT2_MAP_IDX
        EGT3_MAP_IDX
        EGT4_MAP_IDX
        EGT5_MAP_IDX
        EGT6_MAP_IDX
        END_MAP_IDX
        F_P_MAP_IDX
        FF_MAP_IDX
        HP_MAP_IDX
        IAT_MAP_IDX
        LTL_MAP_IDX
        CTL_MAP_IDX
        MAP_MAP_IDX
        MPG_MAP_IDX
        OAT_MAP_IDX
        O_T_MAP_IDX
        O_P_MAP_IDX
        RTL_MAP_IDX
        REM_MAP_IDX
        REQ_MAP_IDX
        RES_MAP_IDX
        RPM_MAP_IDX
        TIT_MAP_IDX
        TIT2_MAP_IDX
        USD_MAP_IDX
        CHT7_MAP_IDX
        CHT8_MAP_IDX
        CHT9_MAP_IDX
        EGT7_MAP_IDX
        EGT8_MAP_IDX
        EGT9_MAP_IDX
        ''' <summary>
        ''' MAP_PIST_IDX_MAX is 46, one past the last piston entry. The four turbine entries follow
        ''' it as 47 (Ng) to 50 (ITT), and MAP_IDX_SIZE is 51; the Byte base type holds all of
        ''' these.
        ''' </summary>
        MAP_PIST_IDX_MAX

        Ng_MAP_IDX
        Np_MAP_IDX
        TRQ_MAP_IDX
        ITT_MAP_IDX
        MAP_IDX_SIZE
    End Enum

    ''' <summary>
    ''' EngArg numbers the data channels from Amps = 0 to EGT9 = 43, with INVALID = 255. It is
    ''' another index space: EngArg.FuelFlow is 17, while MFD_MAP_IDX.FF_MAP_IDX is 7 and
    ''' DisplayMap.FF_MAP_IDX is 22, so each value must go to the helper that expects its enum.
    ''' GetMapIdx converts EngArg to DisplayMap.
    ''' </summary>
    Public Enum EngArg
        Amps
        Batt
        CDT
        CHT1
        CHT2
        CHT3
        CHT4
        CHT5
        CHT6
        CLD
        DIF
        EGT1
        EGT2
        EGT3
        EGT4
        EGT5
        EGT6
        FuelFlow
        FuelPressure
        HottestCHT
        Horsepower
        IAT
        LVLL
        LVLR
        MAP
        OAT
        OilTemp
        OilPressure
        RemFuel
        RPM
        TIT
        FuelUsed
        FuelEnd
        MPG
        FuelReq
        FuelRes
        ''' <summary>
        ''' The second amps and bus channels, and CHT7 to EGT9, take values 36 to 43 after FuelRes
        ''' (35), rather than sitting beside their first-channel partners.
        ''' </summary>
        Amps2
        Batt2
        CHT7
        CHT8
        CHT9
        EGT7
        EGT8
        EGT9
        INVALID = &HFF
    End Enum

    ''' <summary>
    ''' Turbine data indices 0 (AMPS1_IDX) to 21 (BATT2_IDX) line up one for one with the 22 entries
    ''' of TURB_LBL below and with the TurbState table in GetLimitStep. SPARE1_IDX to SPARE6_IDX (22
    ''' to 27) have no TURB_LBL entry, and TURB_IDX_MAX is 28.
    ''' </summary>
    Enum TURB_DATA As Byte
        AMPS1_IDX
        AMPS2_IDX
        FUEL_END_IDX
        FUEL_FLOW_IDX
        FUEL_PRES_IDX
        ITT_IDX
        LVL_LFT_IDX
        LVL_RHT_IDX
        MPG_IDX
        Ng_IDX
        Np_IDX
        OAT_IDX
        OILT_IDX
        OILP_IDX
        PCT_POWER_IDX
        FUEL_REM_IDX
        FUEL_REQ_IDX
        FUEL_RES_IDX
        TORQUE_IDX
        FUEL_USED_IDX
        BATT1_IDX
        BATT2_IDX
        ''' <summary>
        ''' GetLabel names these slots SPARE1 to SPARE6 itself, because TURB_LBL stops at index 21.
        ''' </summary>
        SPARE1_IDX
        SPARE2_IDX
        SPARE3_IDX
        SPARE4_IDX
        SPARE5_IDX
        SPARE6_IDX
        TURB_IDX_MAX
        INVALID = &HFF
    End Enum

    ' Used to build drop down lists on the setup form.
    Public TURB_LBL() As String = { _
        AMPS1_LABEL, _
        AMPS2_LABEL, _
        END_LABEL, _
        FF_LABEL, _
        ENG_FP_LABEL, _
        ITT_LABEL, _
        LTANK_LABEL, _
        RTANK_LABEL, _
        MPG_LABEL, _
        Ng_LABEL, _
        Np_LABEL, _
        OAT_LABEL, _
        OILT_LABEL, _
        OILP_LABEL, _
        POWER_LABEL, _
        REM_LABEL, _
        REQ_LABEL, _
        RES_LABEL, _
        TORQUE_LABEL, _
        USD_LABEL, _
        BATT1_LABEL, _
        BATT2_LABEL }

    ''' <summary>
    ''' PISTON_LBL has 26 entries in MFD_MAP_IDX order, from AMPS at index 0 to FUEL RES at 25.
    ''' GetLabel indexes it directly and also overwrites entry 2 (the CDT slot) on each call, so its
    ''' contents depend on the current configuration.
    ''' </summary>
    Public PISTON_LBL() As String = _
    {AMPS_LABEL, _
        BATT_LABEL, _
        CDT_LABEL, _
        CHT_LABEL, _
        CLD_LABEL, _
        DIF_LABEL, _
        EGT_LABEL, _
        FF_LABEL, _
        FP_LABEL, _
        HCHT_LABEL, _
        HP_LABEL, _
        IAT_LABEL, _
        LVLL_LABEL, _
        LVLR_LABEL, _
        MAP_LABEL, _
        OAT_LABEL, _
        OILT_LABEL, _
        OILP_LABEL, _
        REM_LABEL, _
        RPM_LABEL, _
        TIT_LABEL, _
        USD_LABEL, _
        END_LABEL, _
        MPG_LABEL, _
        REQ_LABEL, _
        RES_LABEL}

    ''' <summary>
    ''' The two twin arrays match PISTON_LBL except at indices 12 and 13, the left and right fuel
    ''' level slots. These read LFT MAIN and LFT AUX here, and RHT MAIN and RHT AUX in
    ''' RIGHT_TWIN_LBL. Their CDT slot stays CDT_LABEL, because GetLabel rewrites only PISTON_LBL.
    ''' </summary>
    Public LEFT_TWIN_LBL() As String = _
    {AMPS_LABEL, _
        BATT_LABEL, _
        CDT_LABEL, _
        CHT_LABEL, _
        CLD_LABEL, _
        DIF_LABEL, _
        EGT_LABEL, _
        FF_LABEL, _
        FP_LABEL, _
        HCHT_LABEL, _
        HP_LABEL, _
        IAT_LABEL, _
        LFT_MAIN_LABEL, _
        LFT_AUX_LABEL, _
        MAP_LABEL, _
        OAT_LABEL, _
        OILT_LABEL, _
        OILP_LABEL, _
        REM_LABEL, _
        RPM_LABEL, _
        TIT_LABEL, _
        USD_LABEL, _
        END_LABEL, _
        MPG_LABEL, _
        REQ_LABEL, _
        RES_LABEL}

    Public RIGHT_TWIN_LBL() As String = _
    {AMPS_LABEL, _
        BATT_LABEL, _
        CDT_LABEL, _
        CHT_LABEL, _
        CLD_LABEL, _
        DIF_LABEL, _
        EGT_LABEL, _
        FF_LABEL, _
        FP_LABEL, _
        HCHT_LABEL, _
        HP_LABEL, _
        IAT_LABEL, _
        RHT_MAIN_LABEL, _
        RHT_AUX_LABEL, _
        MAP_LABEL, _
        OAT_LABEL, _
        OILT_LABEL, _
        OILP_LABEL, _
        REM_LABEL, _
        RPM_LABEL, _
        TIT_LABEL, _
        USD_LABEL, _
        END_LABEL, _
        MPG_LABEL, _
        REQ_LABEL, _
        RES_LABEL}

    ''' <summary>
    ''' Resolves a gauge label to a data index, asks the EDM object to place that data source in
    ''' display slot disp_idx, and returns the slot's resulting DispCfg. It returns Nothing when
    ''' SetGauge reports failure or when any step throws, so callers must check for Nothing before
    ''' use.
    ''' </summary>
    Public Function GetGauge(ByVal GaugeName As String, ByVal disp_idx As Byte) As DisplayCfgData
        Dim data_idx As Byte

        Try
            ' The same label maps to a different number in each mode: FUEL-FLW gives
            ' TURB_DATA.FUEL_FLOW_IDX (3) in turbine mode but MFD_MAP_IDX.FF_MAP_IDX (7)
            ' otherwise. Labels are matched against the constants as whole strings, with no
            ' trimming done here.
            If TurbineMode Then
                Select Case GaugeName
                    Case AMPS1_LABEL
                        data_idx = TURB_DATA.AMPS1_IDX
                    Case AMPS2_LABEL
                        data_idx = TURB_DATA.AMPS2_IDX
                    Case BATT1_LABEL
                        data_idx = TURB_DATA.BATT1_IDX
                    Case BATT2_LABEL
                        data_idx = TURB_DATA.BATT2_IDX
                    Case END_LABEL
                        data_idx = TURB_DATA.FUEL_END_IDX
                    Case FF_LABEL
                        data_idx = TURB_DATA.FUEL_FLOW_IDX
                    ' In turbine mode both FP_LABEL and ENG_FP_LABEL select fuel pressure.
                    ' Likewise, any of the three left tank labels, or any of the three right tank
                    ' labels, reaches the same data index.
                    Case FP_LABEL, ENG_FP_LABEL
                        data_idx = TURB_DATA.FUEL_PRES_IDX
                    Case REM_LABEL
                        data_idx = TURB_DATA.FUEL_REM_IDX
                    Case REQ_LABEL
                        data_idx = TURB_DATA.FUEL_REQ_IDX
                    Case RES_LABEL
                        data_idx = TURB_DATA.FUEL_RES_IDX
                    Case USD_LABEL
                        data_idx = TURB_DATA.FUEL_USED_IDX
                    Case ITT_LABEL
                        data_idx = TURB_DATA.ITT_IDX
                    Case LVLL_LABEL, LTANK_LABEL, FORWARD_TANK_LABEL
                        data_idx = TURB_DATA.LVL_LFT_IDX
                    Case LVLR_LABEL, RTANK_LABEL, AFT_TANK_LABEL
                        data_idx = TURB_DATA.LVL_RHT_IDX
                    ' All four labels in MPG_Strs select the same data source, so changing fuel
                    ' units does not change which index one of those labels resolves to.
                    Case MPG_LABEL, MPP_LABEL, MPL_LABEL, MPK_LABEL
                        data_idx = TURB_DATA.MPG_IDX
                    Case Ng_LABEL
                        data_idx = TURB_DATA.Ng_IDX
                    Case Np_LABEL
                        data_idx = TURB_DATA.Np_IDX
                    Case OAT_LABEL
                        data_idx = TURB_DATA.OAT_IDX
                    Case OILP_LABEL
                        data_idx = TURB_DATA.OILP_IDX
                    Case OILT_LABEL
                        data_idx = TURB_DATA.OILT_IDX
                    Case POWER_LABEL
                        data_idx = TURB_DATA.PCT_POWER_IDX
                    Case TORQUE_LABEL
                        data_idx = TURB_DATA.TORQUE_IDX

                End Select
            Else
                Select Case GaugeName
                    Case AMPS_LABEL
                        data_idx = MFD_MAP_IDX.AMPS_MAP_IDX
                    Case BATT_LABEL
                        data_idx = MFD_MAP_IDX.BAT_MAP_IDX
                    Case CDT_LABEL
                        data_idx = MFD_MAP_IDX.CDT_MAP_IDX
                    ' CRB and CDT share CDT_MAP_IDX; GetLabel decides which of the two names that
                    ' slot shows.
                    Case CRB_LABEL
                        data_idx = MFD_MAP_IDX.CDT_MAP_IDX
                    Case CHT_LABEL
                        data_idx = MFD_MAP_IDX.CHT_MAP_IDX
                    Case CLD_LABEL
                        data_idx = MFD_MAP_IDX.CLD_MAP_IDX
                    Case DIF_LABEL
                        data_idx = MFD_MAP_IDX.DIF_MAP_IDX
                    Case EGT_LABEL
                        data_idx = MFD_MAP_IDX.EGT_MAP_IDX
                    Case FF_LABEL
                        data_idx = MFD_MAP_IDX.FF_MAP_IDX
                    Case FP_LABEL
                        data_idx = MFD_MAP_IDX.FUELP_MAP_IDX
                    Case HCHT_LABEL
                        data_idx = MFD_MAP_IDX.HCHT_MAP_IDX
                    Case HP_LABEL
                        data_idx = MFD_MAP_IDX.HP_MAP_IDX
                    Case IAT_LABEL
                        data_idx = MFD_MAP_IDX.IAT_MAP_IDX

                        ' Multiple choices for left fuel are acceptable so that a 
                        '   a common set of labels can be used in an advertizing
                        '   context.
                    Case "LFT FUEL"
                        data_idx = MFD_MAP_IDX.LTL_MAP_IDX
                    Case LFT_MAIN_LABEL
                        data_idx = MFD_MAP_IDX.LTL_MAP_IDX
                    Case RHT_MAIN_LABEL
                        data_idx = MFD_MAP_IDX.LTL_MAP_IDX
                    Case "QTY-LFT"
                        data_idx = MFD_MAP_IDX.LTL_MAP_IDX
                    Case "QTY-LF"
                        data_idx = MFD_MAP_IDX.LTL_MAP_IDX
                    Case LVLL_LABEL, LTANK_LABEL, FORWARD_TANK_LABEL
                        data_idx = MFD_MAP_IDX.LTL_MAP_IDX

                        ' Multiple choices for right fuel are acceptable so that a 
                        '   a common set of labels can be used in an advertizing
                        '   context.
                    Case "RHT FUEL"
                        data_idx = MFD_MAP_IDX.RTL_MAP_IDX
                    Case LFT_AUX_LABEL
                        data_idx = MFD_MAP_IDX.RTL_MAP_IDX
                    Case RHT_AUX_LABEL
                        data_idx = MFD_MAP_IDX.RTL_MAP_IDX
                    Case "QTY-RHT"
                        data_idx = MFD_MAP_IDX.RTL_MAP_IDX
                    Case "QTY-RT"
                        data_idx = MFD_MAP_IDX.RTL_MAP_IDX
                    Case LVLR_LABEL, RTANK_LABEL, AFT_TANK_LABEL
                        data_idx = MFD_MAP_IDX.RTL_MAP_IDX


                    Case MAP_LABEL
                        data_idx = MFD_MAP_IDX.MAP_MAP_IDX
                    Case OAT_LABEL
                        data_idx = MFD_MAP_IDX.OAT_MAP_IDX
                    Case OILT_LABEL
                        data_idx = MFD_MAP_IDX.OIL_MAP_IDX
                    Case OILP_LABEL
                        data_idx = MFD_MAP_IDX.OILP_MAP_IDX
                    Case REM_LABEL
                        data_idx = MFD_MAP_IDX.REM_MAP_IDX
                    Case RPM_LABEL
                        data_idx = MFD_MAP_IDX.RPM_MAP_IDX
                    Case TIT_LABEL
                        data_idx = MFD_MAP_IDX.TIT_MAP_IDX
                    Case USD_LABEL
                        data_idx = MFD_MAP_IDX.USD_MAP_IDX
                    Case END_LABEL
                        data_idx = MFD_MAP_IDX.END_MAP_IDX
                    Case MPG_LABEL, MPP_LABEL, MPL_LABEL, MPK_LABEL
                        data_idx = MFD_MAP_IDX.MPG_MAP_IDX
                    Case REQ_LABEL
                        data_idx = MFD_MAP_IDX.REQ_MAP_IDX
                    Case RES_LABEL
                        data_idx = MFD_MAP_IDX.RES_MAP_IDX

                    Case Else
                        ' An unrecognised piston label sends INVALID (&HFF) to SetGauge, and
                        ' SetGauge's return value then decides the result.
                        data_idx = MFD_MAP_IDX.INVALID
                End Select
            End If
            ' SetGauge must succeed before GetGauge is read, so the returned DispCfg reflects the
            ' new assignment of disp_idx rather than what was there before.
            If EDM.SetGauge(data_idx, disp_idx) Then
                Return EDM.GetGauge(disp_idx).DispCfg
            End If

        Catch ex As Exception
        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' Gets the Indexed gauge label appropriate for the current display unit configuration.
    ''' </summary>
    Public Function GetLabel(ByVal LimitIdx As Integer) As String
        Try
            ' Rewrites the shared PISTON_LBL entry for the CDT slot on every call: it becomes CDT
            ' when IAT is enabled and CRB otherwise, then CRB when CRB is enabled without CDT. Any
            ' later read of PISTON_LBL(2), here or elsewhere, sees the name set by the most recent
            ' GetLabel call.
            PISTON_LBL(MFD_MAP_IDX.CDT_MAP_IDX) = IIf(EDM.Cfg.IAT_Enable, CDT_LABEL, CRB_LABEL)
            If EDM.Cfg.CRB_Enable And Not EDM.Cfg.CDT_Enable Then
                PISTON_LBL(MFD_MAP_IDX.CDT_MAP_IDX) = CRB_LABEL
            End If
            If TurbineMode() Then
                Select Case LimitIdx
                    Case TURB_DATA.MPG_IDX
                        Try
                            ' MPG_Strs is indexed by the fuel units index, so index 2 gives MPL.
                            ' An index outside 0..3 throws, and the inner Catch falls back to MPG.
                            GetLabel = MPG_Strs(EDM.FuelUnitsIndex)
                        Catch ex As Exception
                            GetLabel = MPG_LABEL
                        End Try

                    Case TURB_DATA.SPARE1_IDX
                        GetLabel = "SPARE1"

                    Case TURB_DATA.SPARE2_IDX
                        GetLabel = "SPARE2"

                    Case TURB_DATA.SPARE3_IDX
                        GetLabel = "SPARE3"

                    Case TURB_DATA.SPARE4_IDX
                        GetLabel = "SPARE4"

                    Case TURB_DATA.SPARE5_IDX
                        GetLabel = "SPARE5"

                    Case TURB_DATA.SPARE6_IDX
                        GetLabel = "SPARE6"
                    Case Else

                        ' Other turbine indices read TURB_LBL directly. An index past 21 that the
                        ' spare cases do not catch, such as TURB_IDX_MAX (28), throws, and the
                        ' outer Catch returns ---.
                        GetLabel = TURB_LBL(LimitIdx)
                End Select
            Else
                Select Case LimitIdx
                    Case MFD_MAP_IDX.MPG_MAP_IDX
                        Try
                            GetLabel = MPG_Strs(EDM.FuelUnitsIndex)
                        Catch ex As Exception
                            GetLabel = MPG_LABEL
                        End Try
                    Case Else
                        ' Checked in this order: the MIRORO short names, a label stored on a
                        ' primary gauge, the fore/aft tank names, the twin arrays, and last the
                        ' single-engine array. The first that applies wins.
                        If EDM.Cfg.MIRORO_Display Then
                            ' With MIRORO_Display set, four gauges get short generic names, and
                            ' fuel pressure and oil pressure both read PRESS. Any other index
                            ' continues to the checks below.
                            Select Case LimitIdx
                                Case MFD_MAP_IDX.FUELP_MAP_IDX
                                    Return "PRESS"
                                Case MFD_MAP_IDX.FF_MAP_IDX
                                    Return "FLOW"
                                Case MFD_MAP_IDX.OIL_MAP_IDX
                                    Return "TEMP"
                                Case MFD_MAP_IDX.OILP_MAP_IDX
                                    Return "PRESS"
                            End Select
                        End If
                        ' On a primary configuration, a label stored on the EDM gauge at this
                        ' index overrides every name below, but only when that label is not
                        ' Nothing.
                        If EDM.Cfg.IsPrimary And EDM.Gauges(LimitIdx).Label IsNot Nothing Then
                            Return EDM.Gauges(LimitIdx).Label
                        End If
                        ' The fore and aft names replace only the two fuel level slots, 12 and 13.
                        ' They are checked before the twin arrays, so a twin configuration with
                        ' this flag shows FORWARD and AFT in those slots.
                        If EDM.Cfg.DisplayForeAftTanks Then
                            If LimitIdx = MFD_MAP_IDX.LTL_MAP_IDX Then Return FORWARD_TANK_LABEL
                            If LimitIdx = MFD_MAP_IDX.RTL_MAP_IDX Then Return AFT_TANK_LABEL
                        End If
                        ' TwinLeft is tested before TwinRight, so if both flags are set the
                        ' left-engine names win.
                        If EDM.Cfg.TwinLeft Then Return LEFT_TWIN_LBL(LimitIdx)
                        If EDM.Cfg.TwinRight Then Return RIGHT_TWIN_LBL(LimitIdx)
                        Return PISTON_LBL(LimitIdx)
                End Select
            End If

        Catch ex As Exception
            ' Any exception, including an index outside the label arrays, yields the placeholder
            ' ---.
            GetLabel = "---"
        End Try

    End Function

    ''' <summary>
    ''' Gets the gauge unit label based on the gauge map data index.
    ''' </summary>
    Public Function GetUnits(ByVal DataIdx As Integer) As String
        ' Flow-rate unit names sit in the same positions as MPG_Strs: units_idx 1 gives PPH here,
        ' where FuelUnitsIndex 1 gives MPP in MPG_Strs. An index outside 0..3 throws, and the
        ' Catch below falls back to GPH.
        Dim MPG_Str() As String = {"GPH", "PPH", "LPH", "KPH"}
        ' Turbine mode reads DataIdx as TURB_DATA; otherwise it is read as EngArg, not
        ' MFD_MAP_IDX. Passing MFD_MAP_IDX.FF_MAP_IDX (7) in piston mode would be read as
        ' EngArg.CHT5 and return a temperature unit.
        If TurbineMode() Then
            Select Case DataIdx
                Case TURB_DATA.AMPS1_IDX, TURB_DATA.AMPS2_IDX
                    Return "AMP"
                Case TURB_DATA.BATT1_IDX, TURB_DATA.BATT2_IDX
                    Return "VDC"
                Case TURB_DATA.FUEL_END_IDX
                    Return "MIN"
                Case TURB_DATA.FUEL_FLOW_IDX
                    Try
                        Return MPG_Str(EDM.Cfg.units_idx)
                    Catch ex As Exception
                    End Try
                    Return "GPH"
                Case TURB_DATA.FUEL_PRES_IDX, TURB_DATA.OILP_IDX
                    Return "PSI"
                Case TURB_DATA.LVL_LFT_IDX, TURB_DATA.LVL_RHT_IDX, TURB_DATA.FUEL_REM_IDX, _
                    TURB_DATA.FUEL_REQ_IDX, TURB_DATA.FUEL_RES_IDX, TURB_DATA.FUEL_USED_IDX
                    ' Fuel quantities take their unit text from the EDM object's FuelUnits, so
                    ' they follow the configured units without a table here.
                    Return EDM.FuelUnits
                Case TURB_DATA.ITT_IDX, TURB_DATA.OILT_IDX
                    Try
                        ' In turbine mode both ITT and oil temperature follow the EGT scale flag;
                        ' DEG is returned only when reading the configuration throws.
                        If EDM.Cfg.EGT_Is_F Then Return "°F"
                        Return "°C"
                    Catch ex As Exception
                    End Try
                    Return "DEG"
                Case TURB_DATA.MPG_IDX
                    Try
                        Return MPG_Strs(EDM.FuelUnitsIndex)
                    Catch ex As Exception
                    End Try
                    Return MPG_LABEL
                ' Ng, power and torque share %, while Np uses RPM_LABEL as its unit text.
                Case TURB_DATA.Ng_IDX, TURB_DATA.PCT_POWER_IDX, TURB_DATA.TORQUE_IDX
                    Return "%"

                Case TURB_DATA.Np_IDX
                    Return RPM_LABEL

                Case TURB_DATA.OAT_IDX
                    Try
                        If EDM.Cfg.OAT_Is_F Then Return "°F"
                        Return "°C"
                    Catch ex As Exception
                    End Try
                    Return "DEG"

            End Select

        Else
            Select Case DataIdx

                Case EngArg.Amps
                    Return "AMP"

                Case EngArg.Batt
                    Return "VDC"

                ' These 23 temperature channels use the EGT scale flag for their unit, the same
                ' set that IsEngTempGauge accepts. Oil temperature and TIT are outside this case
                ' and return the fixed text DEG.
                Case EngArg.CDT, EngArg.CHT1, EngArg.CHT2, EngArg.CHT3, _
                    EngArg.CHT4, EngArg.CHT5, EngArg.CHT6, EngArg.CLD, _
                    EngArg.DIF, EngArg.EGT1, EngArg.EGT2, EngArg.EGT3, _
                    EngArg.EGT4, EngArg.EGT5, EngArg.EGT6, EngArg.HottestCHT, _
                    EngArg.IAT, EngArg.CHT7, EngArg.CHT8, EngArg.CHT9, _
                    EngArg.EGT7, EngArg.EGT8, EngArg.EGT9
                    Try
                        If EDM.Cfg.EGT_Is_F Then Return "°F"
                        Return "°C"
                    Catch ex As Exception
                    End Try
                Case EngArg.FuelFlow
                    Try
                        Return MPG_Str(EDM.Cfg.units_idx)
                    Catch ex As Exception
                    End Try
                    Return "GPH"
                Case EngArg.Horsepower
                    Return HP_LABEL
                Case EngArg.LVLL, EngArg.LVLR, EngArg.RemFuel, _
                    EngArg.FuelUsed, EngArg.FuelReq, EngArg.FuelRes
                    Return EDM.FuelUnits
                Case EngArg.MAP
                    Return "in Hg"
                Case EngArg.OAT
                    Try
                        If EDM.Cfg.OAT_Is_F Then Return "°F"
                        Return "°C"
                    Catch ex As Exception
                    End Try
                    Return "DEG"
                Case EngArg.OilTemp
                    Return "DEG"
                Case EngArg.FuelPressure, EngArg.OilPressure
                    Return "PSI"
                Case EngArg.RPM
                    Return RPM_LABEL
                Case EngArg.TIT
                    Return "DEG"
                Case EngArg.FuelEnd
                    Return "MIN"
                Case EngArg.MPG
                    Try
                        Return MPG_Strs(EDM.FuelUnitsIndex)
                    Catch ex As Exception
                    End Try
                    Return MPG_LABEL
            End Select

        End If
    End Function

    ''' <summary>
    ''' Returns True for the same 23 channels that GetUnits gives the EGT-scale unit.
    ''' ConvertEngineTempScale uses a different set, since it also converts OilTemp and TIT, so this
    ''' function does not tell whether a limit gets rescaled.
    ''' </summary>
    Public Function IsEngTempGauge(ByVal DataIdx As EngArg) As Boolean
        Select Case DataIdx
            Case EngArg.CDT, EngArg.CHT1, EngArg.CHT2, EngArg.CHT3, _
                EngArg.CHT4, EngArg.CHT5, EngArg.CHT6, EngArg.CLD, _
                EngArg.DIF, EngArg.EGT1, EngArg.EGT2, EngArg.EGT3, _
                EngArg.EGT4, EngArg.EGT5, EngArg.EGT6, EngArg.HottestCHT, EngArg.IAT, _
                EngArg.CHT7, EngArg.CHT8, EngArg.CHT9, EngArg.EGT7, EngArg.EGT8, EngArg.EGT9
                Return True
            Case Else
        End Select
        Return False

    End Function
    ''' <summary>
    ''' Maps a data channel to its DisplayMap position. For example, EngArg.Batt (1) gives
    ''' BUS1_MAP_IDX (2), and EngArg.HottestCHT (19) gives C_H_MAP_IDX (12).
    ''' </summary>
    Public Function GetMapIdx(ByVal DataIdx As EngArg) As DisplayMap
        Select Case DataIdx
            Case EngArg.Amps
                Return DisplayMap.AMPS1_MAP_IDX
            Case EngArg.Batt
                Return DisplayMap.BUS1_MAP_IDX
            Case EngArg.CDT
                Return DisplayMap.CDT_MAP_IDX
            Case EngArg.CHT1
                Return DisplayMap.CHT1_MAP_IDX
            Case EngArg.CHT2
                Return DisplayMap.CHT2_MAP_IDX
            Case EngArg.CHT3
                Return DisplayMap.CHT3_MAP_IDX
            Case EngArg.CHT4
                Return DisplayMap.CHT4_MAP_IDX
            Case EngArg.CHT5
                Return DisplayMap.CHT5_MAP_IDX
            Case EngArg.CHT6
                Return DisplayMap.CHT6_MAP_IDX
            Case EngArg.CHT7
                Return DisplayMap.CHT7_MAP_IDX
            Case EngArg.CHT8
                Return DisplayMap.CHT8_MAP_IDX
            Case EngArg.CHT9
                Return DisplayMap.CHT9_MAP_IDX
            Case EngArg.CLD
                Return DisplayMap.CLD_MAP_IDX
            Case EngArg.DIF
                Return DisplayMap.DIF_MAP_IDX
            Case EngArg.EGT1
                Return DisplayMap.EGT1_MAP_IDX
            Case EngArg.EGT2
                Return DisplayMap.EGT2_MAP_IDX
            Case EngArg.EGT3
                Return DisplayMap.EGT3_MAP_IDX
            Case EngArg.EGT4
                Return DisplayMap.EGT4_MAP_IDX
            Case EngArg.EGT5
                Return DisplayMap.EGT5_MAP_IDX
            Case EngArg.EGT6
                Return DisplayMap.EGT6_MAP_IDX
            Case EngArg.EGT7
                Return DisplayMap.EGT7_MAP_IDX
            Case EngArg.EGT8
                Return DisplayMap.EGT8_MAP_IDX
            Case EngArg.EGT9
                Return DisplayMap.EGT9_MAP_IDX
            Case EngArg.FuelFlow
                Return DisplayMap.FF_MAP_IDX
            Case EngArg.FuelPressure
                Return DisplayMap.F_P_MAP_IDX
            Case EngArg.HottestCHT
                Return DisplayMap.C_H_MAP_IDX
            Case EngArg.Horsepower
                Return DisplayMap.HP_MAP_IDX
            Case EngArg.IAT
                Return DisplayMap.IAT_MAP_IDX
            Case EngArg.LVLL
                Return DisplayMap.LTL_MAP_IDX
            Case EngArg.LVLR
                Return DisplayMap.RTL_MAP_IDX
            Case EngArg.MAP
                Return DisplayMap.MAP_MAP_IDX
            Case EngArg.OAT
                Return DisplayMap.OAT_MAP_IDX
            Case EngArg.OilTemp
                Return DisplayMap.O_T_MAP_IDX
            Case EngArg.OilPressure
                Return DisplayMap.O_P_MAP_IDX
            Case EngArg.RemFuel
                Return DisplayMap.REM_MAP_IDX
            Case EngArg.RPM
                Return DisplayMap.RPM_MAP_IDX
            Case EngArg.TIT
                Return DisplayMap.TIT_MAP_IDX
            Case EngArg.FuelUsed
                Return DisplayMap.USD_MAP_IDX
            Case EngArg.FuelEnd
                Return DisplayMap.END_MAP_IDX
            Case EngArg.MPG
                Return DisplayMap.MPG_MAP_IDX
            Case EngArg.FuelReq
                Return DisplayMap.REQ_MAP_IDX
            Case EngArg.FuelRes
                Return DisplayMap.RES_MAP_IDX
        End Select
    End Function


    ''' <summary>
    ''' Clamps value into the control's Minimum..Maximum before assigning it, so 350 with a Maximum
    ''' of 300 is shown as 300. The primary test comes first, so a primary value shows white on red
    ''' even when enabled is False. Otherwise an enabled value shows black on white and a disabled
    ''' one black on yellow.
    ''' </summary>
    Public Sub LoadAlarmCtl(ByVal ctl As WizardPanel.TELVERIA_UpDownCtl, ByVal value As Decimal, ByVal enabled As Boolean, ByVal primary As Boolean)
        Try
            If value > ctl.Maximum Then
                value = ctl.Maximum
            ElseIf value < ctl.Minimum Then
                value = ctl.Minimum
            End If
            ctl.Value = value


            If primary Then
                ctl.BackColor = Color.Red
                ctl.ForeColor = Color.White
                Return
            End If
            If enabled Then
                ctl.BackColor = Color.White
                ctl.ForeColor = Color.Black
                Return
            End If
            ctl.BackColor = Color.Yellow
            ctl.ForeColor = Color.Black
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' hi and low are typed Object, so their Visible property is set through late binding, and any
    ''' control type with that property works. The four assignments run in order; if one throws, the
    ''' earlier ones keep their new visibility and the rest are skipped.
    ''' </summary>
    Public Sub HideAlarmCtl(ByVal enabled As Boolean, ByRef lbl As Label, ByRef hi As Object, ByRef low As Object, ByRef units As Label)
        Try
            lbl.Visible = enabled
            hi.Visible = enabled
            low.Visible = enabled
            units.Visible = enabled
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether a channel's alarm is fixed by a primary configuration, and is always False
    ''' when IsPrimary is False. Paired flags are combined with Or, so the battery entry is True if
    ''' either the bus low or bus high flag is set. All nine CHT channels share CHT_Primary and all
    ''' nine EGT channels share EGT_Primary. Channels with no case return False.
    ''' </summary>
    Public Function PrimaryValue(ByVal DataIdx As EngArg) As Boolean
        If Not EDM.Cfg.IsPrimary Then Return False

        Select Case DataIdx
            Case EngArg.Amps
                Return EDM.Cfg.AMP1_Primary
            Case EngArg.Batt
                Return EDM.Cfg.BUS1_Lo_Primary Or EDM.Cfg.BUS1_Hi_Primary
            Case EngArg.CDT
                Return EDM.Cfg.CDT_Primary
            Case EngArg.CHT1
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT2
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT3
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT4
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT5
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT6
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT7
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT8
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CHT9
                Return EDM.Cfg.CHT_Primary
            Case EngArg.CLD
                Return EDM.Cfg.CLD_Primary
            Case EngArg.DIF
                Return EDM.Cfg.DIF_Primary
            Case EngArg.EGT1
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT2
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT3
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT4
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT5
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT6
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT7
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT8
                Return EDM.Cfg.EGT_Primary
            Case EngArg.EGT9
                Return EDM.Cfg.EGT_Primary
            Case EngArg.FuelFlow
                Return EDM.Cfg.FFLW_Primary
            Case EngArg.FuelPressure
                Return EDM.Cfg.FP_LO_Primary Or EDM.Cfg.FP_HI_Primary
            Case EngArg.IAT
                Return EDM.Cfg.IAT_Primary
            Case EngArg.LVLL
                Return EDM.Cfg.LVLL_Primary
            Case EngArg.LVLR
                Return EDM.Cfg.LVLR_Primary
            Case EngArg.MAP
                Return EDM.Cfg.MAP_Primary
            Case EngArg.OAT
                Return EDM.Cfg.OAT_Primary
            Case EngArg.OilTemp
                Return EDM.Cfg.OILT_Hi_Primary Or EDM.Cfg.OILT_Lo_Primary
            Case EngArg.OilPressure
                Return EDM.Cfg.OILP_Hi_Primary Or EDM.Cfg.OILP_Lo_Primary
            Case EngArg.RemFuel
                Return EDM.Cfg.REM_Primary
            Case EngArg.RPM
                Return EDM.Cfg.RPM_Primary
            Case EngArg.TIT
                Return EDM.Cfg.TIT1_Primary Or EDM.Cfg.TIT2_Primary
            Case EngArg.FuelUsed
                Return EDM.Cfg.USD_Primary
            Case EngArg.FuelReq
                Return EDM.Cfg.REQ_Primary
            Case EngArg.FuelRes
                Return EDM.Cfg.RES_Primary
        End Select

    End Function

    ''' <summary>
    ''' Decides which index space the other helpers use. The result is False when the EDM object is
    ''' missing, when KeyMaker is set, or when reading the configuration throws. It is True only
    ''' when Turbine_EDM reads True and KeyMaker is False.
    ''' </summary>
    Public Function TurbineMode() As Boolean
        Try

            ' IIf evaluates both arguments before choosing, so EDM.Cfg.Turbine_EDM is read even
            ' when EDM is Nothing; the resulting exception lands in the Catch and still gives
            ' False.
            Dim mode As Boolean = IIf(EDM Is Nothing, False, EDM.Cfg.Turbine_EDM)
            If KeyMaker Then mode = False
            Return mode

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' DataIdx is a TURB_DATA value in turbine mode and an EngArg value otherwise, and the same
    ''' number names different channels. For example, 4 is FUEL_PRES_IDX in turbine mode (required)
    ''' but EngArg.CHT2 in piston mode (not required). In the piston list, CHT1 and EGT1 are the
    ''' only CHT or EGT channels that return True.
    ''' </summary>
    Public Function HighLimitRequired(ByVal DataIdx As Integer) As Boolean
        Try
            If TurbineMode Then
                Select Case DataIdx
                    Case TURB_DATA.AMPS1_IDX
                        Return True
                    Case TURB_DATA.BATT1_IDX
                        Return True
                    Case TURB_DATA.FUEL_PRES_IDX
                        Return True
                    Case TURB_DATA.OILT_IDX
                        Return True
                    Case TURB_DATA.OILP_IDX
                        Return True
                    Case Else
                        Return False
                End Select
            Else
                Select Case DataIdx
                    Case EngArg.Amps
                        Return True
                    Case EngArg.Batt
                        Return True
                    Case EngArg.CHT1
                        Return True
                    Case EngArg.CLD
                        Return True
                    Case EngArg.DIF
                        Return True
                    Case EngArg.FuelPressure
                        Return True
                    Case EngArg.MAP
                        Return True
                    Case EngArg.OilTemp
                        Return True
                    Case EngArg.OilPressure
                        Return True
                    Case EngArg.RPM
                        Return True
                    Case EngArg.TIT
                        Return True
                    Case EngArg.EGT1
                        Return True
                    Case Else
                        Return False
                End Select
            End If

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Uses the same mode-dependent index rules as HighLimitRequired. In turbine mode BATT2_IDX
    ''' needs a low limit along with BATT1_IDX, while the piston list has only the one Batt entry.
    ''' </summary>
    Public Function LowLimitRequired(ByVal DataIdx As Integer) As Boolean
        Try
            If TurbineMode Then
                Select Case DataIdx
                    Case TURB_DATA.BATT1_IDX, TURB_DATA.BATT2_IDX
                        Return True
                    Case TURB_DATA.FUEL_END_IDX
                        Return True
                    Case TURB_DATA.FUEL_REM_IDX
                        Return True
                    Case TURB_DATA.FUEL_PRES_IDX
                        Return True
                    Case TURB_DATA.OILT_IDX
                        Return True
                    Case TURB_DATA.OILP_IDX
                        Return True
                    Case TURB_DATA.FUEL_FLOW_IDX
                        Return True
                    Case Else
                        Return False
                End Select
            Else
                Select Case DataIdx
                    Case EngArg.Batt
                        Return True
                    Case EngArg.FuelEnd
                        Return True
                    Case EngArg.RemFuel
                        Return True
                    Case EngArg.FuelPressure
                        Return True
                    Case EngArg.OilTemp
                        Return True
                    Case EngArg.OilPressure
                        Return True
                    Case EngArg.FuelFlow
                        Return True

                    Case EngArg.LVLL, EngArg.LVLR
                        Try
                            ' The left and right fuel levels need a low limit only when
                            ' EDM.FullVersion is above 107775 and LowLVLLAlarm is above zero.
                            ' Otherwise, or if reading either value throws, the Case ends without
                            ' a Return and the function yields False.
                            If EDM.FullVersion > 107775 Then
                                ' Release '08 added a configurable LOW LVLL WARNING
                                ' to feature guard low setpoint...
                                If EDM.Cfg.LowLVLLAlarm > 0 Then Return True
                            End If
                        Catch ex As Exception

                        End Try

                    Case Else
                        Return False
                End Select
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Checks EngArg values only, with no turbine branch. Amps counts either amps channel and Batt
    ''' counts either bus high flag, so a primary second channel also marks the first-channel limit
    ''' as primary. An exception while reading the configuration gives False.
    ''' </summary>
    Public Function HighLimitPrimary(ByVal DataIdx As EngArg) As Boolean
        Try
            If Not EDM.Cfg.IsPrimary Then Return False

            Select Case DataIdx
                Case Globals.EngArg.Amps
                    Return EDM.Cfg.AMP1_Primary Or EDM.Cfg.AMP2_Primary
                Case Globals.EngArg.Batt
                    Return EDM.Cfg.BUS1_Hi_Primary Or EDM.Cfg.BUS2_Hi_Primary
                Case Globals.EngArg.CHT1
                    Return EDM.Cfg.CHT_Primary
                Case EngArg.CLD
                    Return EDM.Cfg.CLD_Primary
                Case EngArg.DIF
                    Return EDM.Cfg.DIF_Primary
                Case EngArg.FuelPressure
                    Return EDM.Cfg.FP_HI_Primary
                Case EngArg.MAP
                    Return EDM.Cfg.MAP_Primary
                Case EngArg.OilTemp
                    Return EDM.Cfg.OILT_Hi_Primary
                Case EngArg.OilPressure
                    Return EDM.Cfg.OILP_Hi_Primary
                Case EngArg.RPM
                    Return EDM.Cfg.RPM_Primary
                Case EngArg.TIT
                    Return EDM.Cfg.TIT1_Primary Or EDM.Cfg.TIT2_Primary
                Case Else
                    Return False
            End Select
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The low-side counterpart of HighLimitPrimary. Battery uses either bus low flag; fuel
    ''' pressure, oil temperature and oil pressure use their Lo flags; and fuel flow reuses
    ''' FFLW_Primary, the same flag PrimaryValue reports.
    ''' </summary>
    Public Function LowLimitPrimary(ByVal DataIdx As EngArg) As Boolean
        Try
            If Not EDM.Cfg.IsPrimary Then Return False

            Select Case DataIdx
                Case EngArg.Batt
                    Return EDM.Cfg.BUS1_Lo_Primary Or EDM.Cfg.BUS2_Lo_Primary
                Case EngArg.FuelEnd
                    Return EDM.Cfg.MIN_Primary
                Case EngArg.RemFuel
                    Return EDM.Cfg.REM_Primary
                Case EngArg.FuelReq
                    Return EDM.Cfg.REQ_Primary
                Case EngArg.FuelRes
                    Return EDM.Cfg.RES_Primary
                Case EngArg.FuelPressure
                    Return EDM.Cfg.FP_LO_Primary
                Case EngArg.OilTemp
                    Return EDM.Cfg.OILT_Lo_Primary
                Case EngArg.OilPressure
                    Return EDM.Cfg.OILP_Lo_Primary
                Case EngArg.FuelFlow
                    Return EDM.Cfg.FFLW_Primary
                Case Else
                    Return False
            End Select

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gets the minimum allowed value for a given MFD MAP index.
    ''' </summary>
    ''' <param name="LimitIdx">Target MFD map index value (see MFD_MAP_IDX)</param>
    ''' <returns>Minimum value</returns>
    Public Function MinimumValue(ByVal LimitIdx As MFD_MAP_IDX) As Double
        ' Turbine mode uses a flat -9999 floor for every index. Piston limits are written as Int16
        ' or UInt16 values and widen to Double on return, so -300 comes back as -300.0.
        If TurbineMode Then Return -9999
        Select Case LimitIdx
            Case MFD_MAP_IDX.AMPS_MAP_IDX
                Return CType(-300, Int16)
            Case MFD_MAP_IDX.BAT_MAP_IDX
                Return CType(0, Int16)
            Case MFD_MAP_IDX.CDT_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.CHT_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.CLD_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.DIF_MAP_IDX
                Return CType(0, Int16)
            Case MFD_MAP_IDX.EGT_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.FF_MAP_IDX
                Return CType(0, Int16)
            Case MFD_MAP_IDX.FUELP_MAP_IDX
                Try
                    ' Diesel configurations allow fuel pressure down to -10. The Catch covers a
                    ' configuration that cannot be read, which gets the 0 floor.
                    If EDM.Cfg.Diesel_Enable Then Return CType(-10, Int16)
                Catch ex As Exception
                End Try
                Return CType(0, Int16)
            Case MFD_MAP_IDX.HCHT_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.MAP_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.IAT_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.LTL_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.RTL_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.OAT_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.OIL_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.OILP_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.REM_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.RPM_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.TIT_MAP_IDX
                Return CType(-99, Int16)
            Case MFD_MAP_IDX.USD_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.END_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.MPG_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.REQ_MAP_IDX
                Return CType(0, UInt16)
            Case MFD_MAP_IDX.RES_MAP_IDX
                Return CType(0, UInt16)
        End Select
    End Function

    ''' <summary>
    ''' Gets the maximum allowed value for a given MFD MAP index.
    ''' </summary>
    ''' <param name="LimitIdx">Target MFD map index value (see MFD_MAP_IDX)</param>
    ''' <returns>Maximum allowed value</returns>
    Public Function MaximumValue(ByVal LimitIdx As MFD_MAP_IDX) As Double
        ' Turbine mode uses a flat 9999 ceiling; piston ceilings differ per gauge, and two of them
        ' depend on the configuration.
        If TurbineMode() Then Return 9999
        Select Case LimitIdx
            Case MFD_MAP_IDX.AMPS_MAP_IDX
                Return CType(300, Int16)
            Case MFD_MAP_IDX.BAT_MAP_IDX
                Return CType(48, UInt16)
            Case MFD_MAP_IDX.CDT_MAP_IDX
                Return CType(999, Int16)
            Case MFD_MAP_IDX.CHT_MAP_IDX
                Return CType(3000, Int16)
            Case MFD_MAP_IDX.CLD_MAP_IDX
                Return CType(3000, Int16)
            Case MFD_MAP_IDX.DIF_MAP_IDX
                Return CType(2000, Int16)
            Case MFD_MAP_IDX.EGT_MAP_IDX
                Return CType(3000, Int16)
            Case MFD_MAP_IDX.FF_MAP_IDX
                Return CType(100, UInt16)
            Case MFD_MAP_IDX.FUELP_MAP_IDX
                Try
                    ' The fuel pressure ceiling follows the transducer code: 1 or 2 give 40, 3
                    ' gives 150, 4 gives 100 and 5 gives 200. Any other code, or an exception,
                    ' falls out of the Select to 30.
                    Select Case EDM.Cfg.FPTransducer
                        Case 1
                            Return CType(40, Int16)
                        Case 2
                            Return CType(40, Int16)
                        Case 3
                            Return CType(150, Int16)
                        Case 4
                            Return CType(100, Int16)
                        Case 5
                            Return CType(200, Int16)
                    End Select
                Catch ex As Exception
                End Try
                Return CType(30, Int16)
            Case MFD_MAP_IDX.HCHT_MAP_IDX
                Return CType(3000, Int16)
            Case MFD_MAP_IDX.MAP_MAP_IDX
                Try
                    If EDM.Cfg.Diesel_Enable Then Return CType(105, Int16)
                Catch ex As Exception
                End Try
                ' MAP is capped at 99.9, the one fractional ceiling here, unless Diesel_Enable
                ' raises it to 105.
                Return 99.9
            Case MFD_MAP_IDX.IAT_MAP_IDX
                Return CType(999, Int16)
            Case MFD_MAP_IDX.LTL_MAP_IDX
                Return CType(999, Int16)
            Case MFD_MAP_IDX.RTL_MAP_IDX
                Return CType(999, Int16)
            Case MFD_MAP_IDX.OAT_MAP_IDX
                Return CType(200, Int16)
            Case MFD_MAP_IDX.OIL_MAP_IDX
                Return CType(300, Int16)
            Case MFD_MAP_IDX.OILP_MAP_IDX
                Return CType(300, Int16)
            Case MFD_MAP_IDX.REM_MAP_IDX
                Return CType(999, UInt16)
            Case MFD_MAP_IDX.RPM_MAP_IDX
                Return CType(4000, UInt16)
            Case MFD_MAP_IDX.TIT_MAP_IDX
                Return CType(3000, Int16)
            Case MFD_MAP_IDX.USD_MAP_IDX
                Return CType(999, UInt16)
            Case MFD_MAP_IDX.END_MAP_IDX
                Return CType(999, UInt16)
            Case MFD_MAP_IDX.MPG_MAP_IDX
                Return CType(100, UInt16)
            Case MFD_MAP_IDX.REQ_MAP_IDX
                Return CType(999, UInt16)
            Case MFD_MAP_IDX.RES_MAP_IDX
                Return CType(999, UInt16)
        End Select
    End Function
    ''' <summary>
    ''' Gets the interval between mousepad activation is used to increment or decremnt
    ''' a settings value.
    ''' </summary>
    ''' <param name="map_idx">A target gauge display (see MFD_MAP_IDX enum)</param>
    ''' <returns>Increment/Decrement setp value for the target display gauge.</returns>
    Public Function GetLimitStep(ByVal map_idx As Integer) As Double
        ' Returns the increment for the up/down controls from a positional table chosen by mode:
        ' TurbState is indexed by TURB_DATA and PistonState by MFD_MAP_IDX. An index beyond the
        ' table, such as a turbine spare (22 to 27), throws, and the Catch returns 0.0.
        Try
            If TurbineMode() Then
                ' Holds 22 entries, one per TURB_DATA index 0 to 21. For example, TORQUE_IDX (18)
                ' steps by 0.1 and ITT_IDX (5) by 10.
                Dim TurbState() As Double = {5, 5, 1, _
                    0.5, 0.5, 10, 0.5, 0.5, 1, 0.5, 10, 0.5, _
                    5, 1, 0.5, _
                    1, 1, 1, 0.1, 1, 0.5, 0.5}
                Return TurbState(map_idx)
            Else
                ' Holds 26 entries, one per MFD_MAP_IDX member. For example, BAT_MAP_IDX (1) steps
                ' by 0.5, and EGT_MAP_IDX (6) and RPM_MAP_IDX (19) step by 10. A new MFD_MAP_IDX
                ' member needs its step inserted at the matching position.
                Dim PistonState() As Double = {5, 0.5, 1, _
                    5, 5, 10, 10, 1, 0.5, 5, 1, 1, _
                    1, 1, 0.5, 1, 5, 1, 1, 10, 10, 1, 1, _
                    1, 1, 1}
                Return PistonState(map_idx)
            End If
        Catch ex As Exception
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Converts two bytes to a 16-bit value
    ''' </summary>
    ''' <param name="HighByte">BYRE value for HI BYTE</param>
    ''' <param name="LowByte">BYTE value for LO BYTE</param>

    Public Function Get16(ByRef HighByte As Byte, ByVal LowByte As Byte) As Short
        ' Combines the bytes high byte first, then reads the result as two's complement. &HFF,
        ' &HFE gives 65534, which exceeds 32767 and becomes 65534 - 65536 = -2; &H01, &H2C gives
        ' 300 unchanged.
        Dim ret_val As Integer = CInt(HighByte) * 256 + CInt(LowByte)
        If ret_val > 32767 Then
            ret_val = ret_val - 65536
        End If
        Return CType(ret_val, Int16)
    End Function


    ''' <summary>
    ''' Builds a signed 32-bit value from four sequential registers in
    ''' the provided byte vector.
    ''' </summary>
    ''' <remarks>Arrangement is high byte -> low byte in a little-endian/big-endian
    ''' architecture.</remarks>
    Public Function GetLongValue(ByRef Data As Byte(), ByVal Index As Short) As Long
        ' Reads Data(Index) to Data(Index + 3), most significant byte first, so 0, 1, 2, 3 gives
        ' ((0*256+1)*256+2)*256+3 = 66051. No sign adjustment is made, so four &HFF bytes give
        ' 4294967295 in the Long rather than -1. Index + 3 must lie inside the array, or an
        ' IndexOutOfRangeException is raised.
        Return ((CLng(Data(Index)) * 256 + Data(Index + 1)) * 256 + Data(Index + 2)) * 256 + Data(Index + 3)
    End Function


#Region "TELVERIA Color support functions:"
    ''' <summary>
    ''' Decodes the three least significant bits and returns matching color value
    ''' </summary>
    Public Function ColorLookup(ByVal value As Byte) As Color
        ' Only the low three bits are examined, so &HC1 and 1 both give Lime. Values whose low
        ' bits are 6 or 7 match no case, and the function returns the default Color value.
        Select Case value And &H7
            Case 0
                Return System.Drawing.Color.DarkSlateGray
            Case 1
                Return System.Drawing.Color.Lime
            Case 2
                Return System.Drawing.Color.Yellow
            Case 3
                Return System.Drawing.Color.Red
            Case 4
                Return System.Drawing.Color.White
            Case 5
                Return System.Drawing.Color.Blue
        End Select
    End Function

    ''' <summary>
    ''' Does not add color only indicator bit to value when returning. 
    ''' </summary>
    Public Function ColorNoLookup(ByVal value As String) As Byte
        ' Matching ignores surrounding spaces and letter case, so " red " gives the red code &HC3.
        ' The codes run from &HC0 to &HC5, which fit the Byte return type.
        Select Case value.Trim.ToUpper
            Case "CLEAR"
                Return TELVERIA_CLEAR
            Case "GREEN"
                Return TELVERIA_GREEN
            Case "YELLOW"
                Return TELVERIA_YELLOW
            Case "RED"
                Return TELVERIA_RED
            Case "WHITE"
                Return TELVERIA_WHITE
            Case "BLUE"
                Return TELVERIA_BLUE
        End Select
        ' Any unrecognised name gives the green code.
        Return TELVERIA_GREEN
    End Function
    ''' <summary>
    ''' Matches on the Color.ToString text, which for a named color is "Color [Name]". The colours
    ''' ColorLookup returns are named, so ColorLookup(&amp;HC3) gives Red, and passing that here
    ''' returns &amp;HC3 again. A color built from ARGB values prints its components instead, so it
    ''' falls to the green default even when its RGB values match.
    ''' </summary>
    Public Function ColorNoLookup(ByVal value As Color) As Integer
        Select Case value.ToString
            Case "Color [DarkSlateGray]"
                Return TELVERIA_CLEAR
            Case "Color [Lime]"
                Return TELVERIA_GREEN
            Case "Color [Yellow]"
                Return TELVERIA_YELLOW
            Case "Color [Red]"
                Return TELVERIA_RED
            Case "Color [White]"
                Return TELVERIA_WHITE
            Case "Color [Blue]"
                Return TELVERIA_BLUE
        End Select
        Return TELVERIA_GREEN
    End Function
#End Region

#Region "Logging Functions Section:"


    ''' <summary>
    ''' Scans display slots 0 to 11 and returns True at the first slot whose gauge is configured
    ''' with limit_idx.
    ''' </summary>
    Public Function OnDisplay(ByVal limit_idx As MFD_MAP_IDX) As Boolean
        Dim disp_idx As Integer
        For disp_idx = 0 To 11
            Dim gauge As Gauge = EDM.GetGauge(disp_idx)
            If gauge.DispCfg.limit_idx = limit_idx Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Places the debug window just under the wizard's lower-left corner. Failures, such as either
    ''' window being missing, are ignored and leave the window where it was.
    ''' </summary>
    Private Sub DbgLocate()
        Try
            Dim X As Integer = WizardForm.Location.X
            Dim Y As Integer = WizardForm.Location.Y + WizardForm.Height
            Dim loc As New Point(X, Y)
            Dbg.Location = loc
        Catch ex As Exception
        End Try
    End Sub
    Public Sub DbgOut(ByVal msg As String)
        ' Output happens only when the preferences debug level is above zero and AutoLoad is
        ' False. The window is created on first use and moved under the wizard after each write.
        If EzCfgPrefs.Prefs.DebugLevel > 0 And Not AutoLoad Then
            Try
                If Dbg Is Nothing Then
                    Dbg = New DbgMsg
                    Dbg.Show()
                End If
                Dbg.Write(msg)
                DbgLocate()
            Catch ex As Exception
                ' On any failure the window is closed and Dbg is cleared, so the next call starts
                ' a fresh window; the inner Catch covers Dbg already being Nothing.
                Try
                    Dbg.Close()
                    Dbg = Nothing
                Catch
                End Try
            End Try
        End If
    End Sub
    Public Sub StatusOut(ByVal msg As String)
        ' Gated by the ExtendedStatus preference instead of the debug level, and unlike DbgOut it
        ' still writes while AutoLoad is set. It positions the window once, at creation, and does
        ' not follow the wizard afterwards.
        If EzCfgPrefs.Prefs.ExtendedStatus Then
            Try
                If Dbg Is Nothing Then
                    Dim X As Integer = 0
                    Dim Y As Integer = 0
                    Try
                        X = WizardForm.Location.X
                        ' If the wizard form cannot be read, the window opens at screen position
                        ' 0,0.
                        Y = WizardForm.Location.Y + WizardForm.Height
                    Catch
                    End Try
                    Dbg = New DbgMsg
                    Dim loc As New Point(X, Y)
                    Dbg.Location = loc
                    Dbg.Show()
                End If
                Dbg.Write(msg)
            Catch ex As Exception
                Try
                    Dbg.Close()
                    Dbg = Nothing
                Catch
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Screen.GetBounds with a point returns the bounds of the display that contains that point, so
    ''' these measure the screen holding the origin, not the combined area of several monitors.
    ''' </summary>
    Public Function DesktopWidth() As Integer
        Dim pt As New Point(0, 0)
        Return Screen.GetBounds(pt).Width
    End Function

    Public Function DesktopHeight() As Integer
        Dim pt As New Point(0, 0)
        Return Screen.GetBounds(pt).Height
    End Function

    Public Function OnDesktop(ByVal x_pos As Integer, ByVal y_pos As Integer) As Boolean
        Dim pt As New Point(0, 0)
        ' Returns True only for points inside that same origin screen, so a point on another
        ' monitor returns False.
        Return Screen.GetBounds(pt).Contains(x_pos, y_pos)
    End Function

    ''' <summary>
    ''' Converts one temperature and rounds it down to a multiple of mult. round is added in the old
    ''' scale before conversion, and the integer division then drops the remainder. Example, 500 °F
    ''' to °C with round 3 and mult 5: F_to_C(503) = 262, 262 \ 5 = 52, result 260. Going back, 400
    ''' °C with the same settings: C_to_F(403) = 757, giving 755.
    ''' </summary>
    Private Function ConvertEngineTempValue(ByRef val As Int16, ByVal NewTempIsF As Boolean, ByVal round As Int16, ByVal mult As Int16) As Int16
        If NewTempIsF Then
            Return (C_to_F(val + round) \ mult) * mult
        Else
            Return (F_to_C(val + round) \ mult) * mult
        End If
    End Function
    ''' <summary>
    ''' Converts the gauge's limit ranges, and any configuration setting the gauge owns, to the new
    ''' temperature scale. The data index picks the rounding: turbine ITT and oil temperature, and
    ''' piston EGT, DIF and TIT, use multiples of 10 with round 5. The piston CHT channels, CDT,
    ''' CLD, IAT and oil temperature use multiples of 5 with round 3. Any other gauge returns at
    ''' once with nothing changed, and exceptions are swallowed.
    ''' </summary>
    Public Sub ConvertEngineTempScale(ByRef g As Gauge, ByVal NewTempIsF As Boolean)
        Try
            Dim limit As LimitData
            Dim mult As Integer
            Dim round As Integer

            If TurbineMode() Then
                Select Case g.DispCfg.data_idx
                    Case TURB_DATA.ITT_IDX, TURB_DATA.OILT_IDX
                        limit = EDM.Limits(g.DispCfg.limit_idx)
                        mult = &HA
                        ' &HA \ 2 is 5, so turbine values get the same round 5 and multiple 10 as
                        ' the piston EGT group. Example: an ITT limit of 1400 °F gives
                        ' F_to_C(1405) = 763, truncated to 760 °C.
                        round = &HA \ 2
                    Case Else
                        Exit Sub
                End Select
            Else
                Select Case g.DispCfg.data_idx
                    Case EngArg.CDT, EngArg.CHT1, EngArg.CHT2, EngArg.CHT3, EngArg.CHT4, EngArg.CHT5, _
                        EngArg.CHT6, EngArg.CLD, EngArg.HottestCHT, EngArg.IAT, EngArg.OilTemp, _
                        EngArg.CHT7, EngArg.CHT8, EngArg.CHT9
                        limit = EDM.Limits(g.DispCfg.limit_idx)
                        mult = 5
                        round = 3
                    Case EngArg.DIF, EngArg.EGT1, EngArg.EGT2, EngArg.EGT3, EngArg.EGT4, EngArg.EGT5, _
                        EngArg.EGT6, EngArg.TIT, EngArg.EGT7, EngArg.EGT8, EngArg.EGT9
                        limit = EDM.Limits(g.DispCfg.limit_idx)
                        mult = &HA
                        round = 5
                    Case Else
                        Exit Sub
                End Select
            End If
            Dim I As Integer
            If TurbineMode() Then
                Select Case g.DispCfg.data_idx
                    Case TURB_DATA.ITT_IDX
                        With EDM.Cfg
                            .ITT_lim = ConvertEngineTempValue(.ITT_lim, _
                                NewTempIsF, round, mult)
                        End With
                    Case TURB_DATA.OILT_IDX
                        With EDM.Cfg
                            .oilt_hi = ConvertEngineTempValue(.oilt_hi, _
                                NewTempIsF, round, mult)
                            .oilt_lo = ConvertEngineTempValue(.oilt_lo, _
                                NewTempIsF, round, mult)
                        End With
                    Case Else
                        Exit Sub
                End Select
            Else
                ' Only the gauge that owns a Cfg setting converts it here. CHT1 carries hi_cht, so
                ' CHT2 to CHT9, HottestCHT, IAT and the EGT channels change only their limit
                ' ranges in the loop below.
                Select Case g.DispCfg.data_idx
                    Case EngArg.CDT
                        With EDM.Cfg
                            .cdt_limit = ConvertEngineTempValue(.cdt_limit, _
                                NewTempIsF, round, mult)
                        End With
                    Case EngArg.CHT1
                        With EDM.Cfg
                            .hi_cht = ConvertEngineTempValue(.hi_cht, _
                                NewTempIsF, round, mult)
                        End With
                    Case EngArg.CLD
                        With EDM.Cfg
                            .hi_cld = ConvertEngineTempValue(.hi_cld, _
                                NewTempIsF, round, mult)
                        End With
                    Case EngArg.OilTemp
                        With EDM.Cfg
                            .oilt_hi = ConvertEngineTempValue(.oilt_hi, _
                                NewTempIsF, round, mult)
                            .oilt_lo = ConvertEngineTempValue(.oilt_lo, _
                                NewTempIsF, round, mult)
                        End With
                    Case EngArg.DIF
                        With EDM.Cfg
                            .egt_dif = ConvertEngineTempValue(.egt_dif, _
                                NewTempIsF, round, mult)
                        End With
                    Case EngArg.TIT
                        With EDM.Cfg
                            .hi_tit = ConvertEngineTempValue(.hi_tit, _
                                NewTempIsF, round, mult)
                        End With

                End Select
            End If

            ' Each of the RangeCnt range values in the limit entry is converted with the same
            ' rounding. limit was taken from EDM.Limits by the gauge's limit_idx above.
            For I = 0 To limit.RangeCnt - 1
                limit(I) = ConvertEngineTempValue(limit(I), _
                    NewTempIsF, round, mult)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Math.Round gives the nearest integer. For example, 212 gives 100, -40 gives -40, and 100
    ''' gives 37.78, which rounds to 38.
    ''' </summary>
    Public Function F_to_C(ByVal degrees_F As Integer) As Integer
        Return CType((Math.Round((degrees_F - 32) / 1.8)), Int32)
    End Function

    ''' <summary>
    ''' The inverse, rounded the same way: 100 gives 212, and 38 gives 100.4, which rounds to 100.
    ''' Because both directions round, a round trip can drift by a degree: 101 °F becomes 38 °C and
    ''' comes back as 100 °F.
    ''' </summary>
    Public Function C_to_F(ByVal degrees_C As Integer) As Integer
        Return CType((Math.Round(degrees_C * 1.8 + 32)), Int32)
    End Function

#End Region


End Module
