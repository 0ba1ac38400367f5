' Talks to an engine monitor over a serial port and keeps an editable copy of its setup. That copy
' is the non-volatile block, parsed into calibration, configuration and fuel objects, plus
' per-slot gauge display records, alarm ranges, labels and a position map. Open checks that the
' unit answers, reads its version, may reset it and raise the baud rate, then reads the block and
' gauge data. SaveAll validates, then writes gauge data and the block back, comparing writes with
' readbacks. Every exchange goes through SendCommand, which clears the shared response field, and
' GetResponse, which waits for Port_NewPacket to fill it.
Partial Public Class EDM9xx
    Private Enum BAUD_CMD_STATUS As Byte
        UNSUPPORTED = 0
        RATE_ACCEPTED
        RATE_REJECTED
    End Enum
    ''' <summary>
    ''' Raised by ProgressBarValue with the value after it is capped at 100.
    ''' </summary>
    Public Event ProgressBarChanged(ByVal value As Integer)
    ''' <summary>
    ''' Raised by both CfgDataChanged and DisplayChanged when either flag actually flips, so a
    ''' listener can't tell from the event which of the two changed.
    ''' </summary>
    Public Event CfgChanged(ByVal changed As Boolean)
    ''' <summary>
    ''' Raised by MyStatus on every assignment, even when the text repeats.
    ''' </summary>
    Public Event StatusChanged(ByVal status As String)
    ''' <summary>
    ''' Byte sizes of the non-volatile block for firmware major versions 105, 106 and 107; Open
    ''' picks one by Version, and ReadNV accepts only a reply of exactly that many bytes.
    ''' </summary>
    Public Const V105_NVDATA_SIZE As Short = 180
    Public Const V106_NVDATA_SIZE As Short = 210
    Public Const V107_NVDATA_SIZE As Short = 268

    ''' <summary>
    ''' Returns the integer block size, converted to text by the property type.
    ''' </summary>
    Public ReadOnly Property NVDATA_Size() As String
        Get
            Return m_NVDATA_SIZE
        End Get
    End Property

    ''' <summary>
    ''' Length of the display table read from and written to the unit; 40 unless changed.
    ''' </summary>
    Public ReadOnly Property Engine_Data_Size() As String
        Get
            Return m_DspTblLen
        End Get
    End Property

    Public ReadOnly Property Status() As String
        Get
            Return m_status
        End Get
    End Property

    ''' <summary>
    ''' Single-character replies to the $? mode query; EDMReady accepts only these two.
    ''' </summary>
    Public Const Normal_Mode As String = "?"
    Public Const Calibration_Mode As String = "!"
    Public Const STX As Byte = 2
    Public Const ETX As Byte = 3
    ''' <summary>
    ''' Number of gauge slots; sizes the label, limit, gauge and map arrays, so valid indices run 0
    ''' to 27.
    ''' </summary>
    Public Const GaugeMax As Integer = 28
    ''' <summary>
    ''' Serial link; its NewPacket event fills response and its StatusOut event goes to the debug
    ''' log.
    ''' </summary>
    Private WithEvents Port As New EDMComm.ComPort
    Private ascii As System.Text.Encoding = System.Text.Encoding.ASCII
    ''' <summary>
    ''' Last packet delivered by Port_NewPacket. SendCommand clears it, and GetResponse waits for it
    ''' and clears it again after taking it, so each reply is consumed once.
    ''' </summary>
    Private response() As Byte
    ''' <summary>
    ''' While set, the CfgDataChanged and DisplayChanged setters and the CfgData change handler
    ''' ignore assignments, so loading doesn't mark anything dirty. It starts True, so this also
    ''' holds before Open has run.
    ''' </summary>
    Private ReadingEDM As Boolean = True
    ''' <summary>
    ''' True until Open has read and identified the unit; most device commands do nothing while it
    ''' is set.
    ''' </summary>
    Private m_offline As Boolean = True
    Private m_status As String = "Initializing"
    Private m_Progress As Integer = 0
    Private m_Open As Boolean = False
    Private m_Mode As String
    Private m_CfgChanged As Boolean = False
    Private m_DisplayChanged As Boolean = False
    Private m_VersionStr As String
    Private m_Version As Integer
    Private m_Build As Integer
    Private m_Beta As Integer
    Private m_DspVer As Integer
    Private m_FFVer As Integer
    ''' <summary>
    ''' Gauges shown in display positions: 14 for piston units and GaugeMax for turbine units,
    ''' chosen in Open. It bounds how much of the default map LoadDefaults copies, how many display
    ''' records SaveGaugeCfg writes and how far FindIndex searches.
    ''' </summary>
    Private m_GaugeCnt As Integer = 14
    ''' <summary>
    ''' Raw non-volatile block from ReadNV; ParseNVData builds the data objects from it, and WriteNV
    ''' serializes m_Cfg back into it before sending.
    ''' </summary>
    Private NVDATA() As Byte
    ''' <summary>
    ''' Declared WithEvents so m_Cfg_CfgChanged hears edits made on the configuration object.
    ''' </summary>
    Private WithEvents m_Cfg As CfgData
    Private m_Cal As CalData
    Private m_Fuel As FuelData
    Private m_EDM_Hobs As Decimal
    Private m_Airframe_Hobs As Decimal
    Private m_Engine_Hobs As Decimal
    Private m_Labels(GaugeMax - 1) As String ' Gauge Labels array
    Private m_Limits(GaugeMax - 1) As LimitData ' Limits for each gauge
    ''' <summary>
    ''' Indexed by limit index, not display position. GetGaugeCfg stores each gauge at its limit_idx
    ''' slot, and m_GaugeMap turns a display position into that slot.
    ''' </summary>
    Private m_Gauges(GaugeMax - 1) As Gauge ' Gauges configured for display
    Private m_GaugeMap(GaugeMax - 1) As Byte ' Mapping of display index (subscript) to mfd_map_idx value 
    ''' <summary>
    ''' Display table from GetGaugeCfg; for turbine units it is simply 0, 1, 2 and so on.
    ''' </summary>
    Private m_DspTbl() As Byte ' Mapping of engine->display index
    Private m_DspTblLen As Integer = 40
    Private m_NVDATA_SIZE As Integer = V105_NVDATA_SIZE
    ''' <summary>
    ''' Open sets this True when the first two points of either level table lack a reading.
    ''' </summary>
    Private m_NeedFuelTbl As Boolean = True
    ''' <summary>
    ''' Set by AddLowLimit when it inserts a low alarm point into a two-point range; Open clears it
    ''' before calling GetGaugeCfg.
    ''' </summary>
    Private m_LowLimitAdded As Boolean = False

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return m_Open
        End Get
    End Property

    ''' <summary>
    ''' Dirty flag for configuration data. The setter does nothing while ReadingEDM is set, and
    ''' raises CfgChanged only when the value differs from the stored one. Code that writes
    ''' m_CfgChanged directly skips the event.
    ''' </summary>
    Public Property CfgDataChanged() As Boolean
        Set(ByVal value As Boolean)
            If ReadingEDM Then Return
            If m_CfgChanged <> value Then
                RaiseEvent CfgChanged(value)
            End If
            m_CfgChanged = value
        End Set
        Get
            Return m_CfgChanged
        End Get
    End Property

    ''' <summary>
    ''' Dirty flag for gauge display data, with the same rules as CfgDataChanged; SaveGaugeCfg
    ''' writes gauge data only when it is set. Several methods assign m_DisplayChanged directly,
    ''' which sets the flag without raising the event.
    ''' </summary>
    Public Property DisplayChanged() As Boolean
        Set(ByVal value As Boolean)
            If ReadingEDM Then Return
            If m_DisplayChanged <> value Then
                RaiseEvent CfgChanged(value)
            End If
            m_DisplayChanged = value
        End Set
        Get
            Return m_DisplayChanged
        End Get
    End Property

    Public ReadOnly Property Version() As Integer
        Get
            Return m_Version
        End Get
    End Property

    ''' <summary>
    ''' Major version and build packed into one comparable number. For example, version 107 with
    ''' build 852 gives 107 * 1000 + 852 = 107852; every firmware check in the class compares
    ''' against numbers of this form.
    ''' </summary>
    Public ReadOnly Property FullVersion() As Integer
        Get
            Return (m_Version * 1000) + m_Build
        End Get
    End Property

    Public ReadOnly Property BuildNo() As Integer
        Get
            Return Me.m_Build
        End Get
    End Property

    Public ReadOnly Property BetaNo() As Integer
        Get
            Return Me.m_Beta
        End Get
    End Property

    Public ReadOnly Property DspVersion() As Integer
        Get
            Return Me.m_DspVer
        End Get
    End Property

    Public ReadOnly Property FFVersion() As Integer
        Get
            Return Me.m_FFVer
        End Get
    End Property

    Public ReadOnly Property ModelName() As String
        Get
            ' Checked in order. Blind_EDM_enable wins; otherwise the datastream or LCD flag picks
            ' 930 or 930T by Turbine_EDM; otherwise 900.
            If m_Cfg.Blind_EDM_enable Then Return "EDM950"
            If m_Cfg.TELVERIA_Datastream_Enable Or m_Cfg.LCD_enable Then
                If (m_Cfg.Turbine_EDM) Then
                    Return "EDM930T"
                Else
                    Return "EDM930"
                End If

            End If
            Return "EDM900"

        End Get
    End Property

    Public ReadOnly Property ModelNumber() As Integer
        Get
            ' Depends only on Blind_EDM_enable, TELVERIA_Datastream_Enable and Turbine_EDM;
            ' CfgIsValid uses it to pick the endurance threshold.
            If m_Cfg.Blind_EDM_enable Then Return 950
            If m_Cfg.TELVERIA_Datastream_Enable Then
                If (m_Cfg.Turbine_EDM) Then
                    Return 931
                Else
                    Return 930
                End If
            End If

            Return 900

        End Get
    End Property


    Public ReadOnly Property SerialNumber() As Integer
        Get
            Return m_Cal.ser_num
        End Get
    End Property

    Public ReadOnly Property EDM_HOBS() As Decimal
        Get
            Return Me.m_EDM_Hobs
        End Get
    End Property

    Public Property Airframe_HOBS() As Decimal
        Set(ByVal value As Decimal)
            Me.m_Airframe_Hobs = value
            WriteHobsData(value, "1"c)
            ReadHobsData()
            Globals.StatusOut("Airframe Hobbs changed")
        End Set
        Get
            Return Me.m_Airframe_Hobs
        End Get
    End Property

    Public Property Engine_HOBS() As Decimal
        Set(ByVal value As Decimal)
            Me.m_Engine_Hobs = value
            WriteHobsData(value, "2"c)
            ReadHobsData()
            Globals.StatusOut("Engine Hobbs changed")
        End Set
        Get
            Return Me.m_Engine_Hobs
        End Get
    End Property


    Public ReadOnly Property Cfg() As CfgData
        Get
            Return m_Cfg
        End Get
    End Property

    Public ReadOnly Property Cal() As CalData
        Get
            Return m_Cal
        End Get
    End Property

    Public ReadOnly Property Fuel() As FuelData
        Get
            Return m_Fuel
        End Get
    End Property

    Public ReadOnly Property Labels() As String()
        Get
            Return m_Labels
        End Get
    End Property

    ''' <summary>
    ''' Converts through gallons. It divides by the factor of the source unit (skipped for gallons,
    ''' index 0), then multiplies by the factor of the target unit. Example: ConvertUnits(200, 1, 3)
    ''' gives 200 / 0.580999 = 344.24, times 0.263537 = 90.72. Zero returns 0 at once. An index
    ''' outside 0 to 4 throws an index-out-of-range error.
    ''' </summary>
    Private Function ConvertUnits(ByVal value As Integer, ByVal from_units As Integer, ByVal to_units As Integer) As Double
        Dim conversion_factors() As Double = {1, 0.580999, 0.37854, 0.263537, 0.671} 'Conversion from gallons to other units: gal, lb, lt, kg, IHG
        Dim new_value As Double

        new_value = value
        If value = 0 Then Return 0
        If from_units > 0 Then
            new_value = value / conversion_factors(from_units)
        End If
        Return new_value * conversion_factors(to_units)
    End Function

    Private Sub ConvertRangeData(ByVal l As LimitData, ByVal from_units As Integer, ByVal to_units As Integer)
        ' Converts the first RangeCnt points of the range in place; any points beyond RangeCnt
        ' keep their values.
        For ndx As Integer = 0 To l.RangeCnt - 1
            l(ndx) = ConvertUnits(l(ndx), from_units, to_units)
        Next
    End Sub

    ' Only the fuel quantity and fuel flow gauges change with the fuel units.
    Private Sub ConvertGaugeUnits(ByVal g As Gauge, ByVal from_units As Integer, ByVal to_units As Integer)
        ' The fuel-related limit indices differ between the turbine and piston layouts; these
        ' lists match the gauges that FuelUnitsIndex converts.
        Dim fuel_gauges() As Integer = IIf(Globals.TurbineMode, New Integer() {3, 6, 7, 8, 15, 16, 17, 19}, New Integer() {7, 12, 13, 18, 21, 23, 24, 25})
        ' A missing gauge, or one whose limit index isn't fuel-related, is left alone.
        If g Is Nothing OrElse Array.IndexOf(fuel_gauges, CInt(g.DispCfg.limit_idx)) < 0 Then Return
        ' The range is looked up in m_Limits by the gauge's limit index and changed in place.
        ConvertRangeData(m_Limits(g.DispCfg.limit_idx), from_units, to_units)
        ' Gallons are held in tenths, the other units whole.
        g.DispCfg.dp_loc = (g.DispCfg.dp_loc And Not DP_Flags.DP_BIT) Or IIf(to_units = 0, DP_Flags.DP_BIT, 0)
    End Sub

    Public Property FuelUnitsIndex() As Integer
        Get
            Return m_Cfg.units_idx
        End Get
        Set(ByVal value As Integer)
            ' Choosing the current unit again does nothing and shows no prompt.
            If value = m_Cfg.units_idx Then Return
            Dim units As String() = New String() {"gallons", "pounds", "liters", "kilograms"}
            Dim result As Integer
            ' Asks before converting; answering No leaves units_idx and every value unchanged.
            result = MessageBox.Show("Would you like to convert all gauge values to " & units(value) & "?", "Ready to switch from " & units(m_Cfg.units_idx) & " to " & units(value), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then ' We're done
                Return
            End If
            Try
                ' Only indices 0 to 3 are applied. units_idx still holds the old unit through
                ' every conversion below and changes only after the success message, so each
                ' ConvertUnits call treats the old unit as its source.
                If value > -1 And value < 4 Then

                    CfgDataChanged = True
                    DisplayChanged = True
                    ' Tank sizes are scaled by 10 before converting away from gallons and by 1/10
                    ' when converting back. Main tank 50 to liters is ConvertUnits(500, 0, 2) =
                    ' 189.27, stored as 189. Back again, 189 / 0.37854 = 499.3, then / 10 = 49.9,
                    ' stored as 50.
                    If m_Cfg.units_idx = 0 Then ' moving from gals to something else
                        ' tank sizes
                        MainTankSize = ConvertUnits((MainTankSize * 10), m_Cfg.units_idx, value)
                        m_Cfg.aux_tank = ConvertUnits((m_Cfg.aux_tank * 10), m_Cfg.units_idx, value)
                    Else
                        If value = 0 Then ' moving from not-gallons to gallons
                            MainTankSize = ConvertUnits(MainTankSize, m_Cfg.units_idx, value) / 10
                            m_Cfg.aux_tank = ConvertUnits(m_Cfg.aux_tank, m_Cfg.units_idx, value) / 10
                        Else ' moving from something besides gals to something besides gals
                            MainTankSize = ConvertUnits(MainTankSize, m_Cfg.units_idx, value)
                            m_Cfg.aux_tank = ConvertUnits(m_Cfg.aux_tank, m_Cfg.units_idx, value)
                        End If
                    End If
                    ' Low level alarms are converted without the tenths scaling used for the tank
                    ' sizes.
                    Globals.EDM.Cfg.LowLVLLAlarm = ConvertUnits(Globals.EDM.Cfg.LowLVLLAlarm, m_Cfg.units_idx, value)
                    Globals.EDM.Cfg.LowLVLRAlarm = ConvertUnits(Globals.EDM.Cfg.LowLVLRAlarm, m_Cfg.units_idx, value)
                    ' Fuel Table
                    For ndx As Integer = 0 To 4
                        ' Each tank table has five points; missing entries are skipped.
                        If m_Cfg.lvl_rht(ndx) IsNot Nothing Then m_Cfg.lvl_rht(ndx).val = ConvertUnits(m_Cfg.lvl_rht(ndx).val, m_Cfg.units_idx, value)
                        If m_Cfg.lvl_lft(ndx) IsNot Nothing Then m_Cfg.lvl_lft(ndx).val = ConvertUnits(m_Cfg.lvl_lft(ndx).val, m_Cfg.units_idx, value)
                        If m_Cfg.lvl_mid(ndx) IsNot Nothing Then m_Cfg.lvl_mid(ndx).val = ConvertUnits(m_Cfg.lvl_mid(ndx).val, m_Cfg.units_idx, value)
                    Next
                    ' Each call is ignored by ConvertGaugeUnits unless that gauge's limit index is
                    ' in its fuel list for the current mode.
                    If Globals.TurbineMode Then
                        ConvertGaugeUnits(Gauges(3), m_Cfg.units_idx, value)
                        ConvertGaugeUnits(Gauges(6), m_Cfg.units_idx, value)
                        ConvertGaugeUnits(Gauges(7), m_Cfg.units_idx, value)
                        ConvertGaugeUnits(Gauges(19), m_Cfg.units_idx, value)
                        ConvertGaugeUnits(Gauges(15), m_Cfg.units_idx, value)
                        ConvertGaugeUnits(Gauges(16), m_Cfg.units_idx, value)
                        ConvertGaugeUnits(Gauges(17), m_Cfg.units_idx, value)

                        ' MPG
                        ConvertGaugeUnits(Gauges(8), m_Cfg.units_idx, value) ' MPG
                        ' The fuel economy gauge also gets the label and unit text for the new
                        ' unit. Its dp_loc is then set to &H9, replacing whatever
                        ' ConvertGaugeUnits chose.
                        Gauges(8).Label = Globals.MPG_Strs(value)
                        Gauges(8).DispCfg.SetUnits(Globals.MPG_Strs(value))
                        Gauges(8).DispCfg.dp_loc = &H9
                    Else
                        ConvertGaugeUnits(Gauges(7), m_Cfg.units_idx, value) ' Fuel flow
                        ConvertGaugeUnits(Gauges(12), m_Cfg.units_idx, value) ' Left level
                        ConvertGaugeUnits(Gauges(13), m_Cfg.units_idx, value) ' Right level
                        ConvertGaugeUnits(Gauges(21), m_Cfg.units_idx, value) ' Fuel used
                        ConvertGaugeUnits(Gauges(18), m_Cfg.units_idx, value) ' REM
                        ConvertGaugeUnits(Gauges(24), m_Cfg.units_idx, value) ' REQ
                        ConvertGaugeUnits(Gauges(25), m_Cfg.units_idx, value) ' RES

                        ' MPG
                        ConvertGaugeUnits(Gauges(23), m_Cfg.units_idx, value) ' MPG
                        Gauges(23).Label = Globals.MPG_Strs(value)
                        Gauges(23).DispCfg.SetUnits(Globals.MPG_Strs(value))
                        Gauges(23).DispCfg.dp_loc = &H9

                    End If
                    ' Set directly, so this line raises no CfgChanged event.
                    m_DisplayChanged = True

                    MessageBox.Show("Conversion complete", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    m_Cfg.units_idx = value
                End If
            Catch ex As Exception
                ' Any exception shows this message and returns before units_idx is updated.
                MessageBox.Show("Conversion failed!")
                Return
            End Try
        End Set
    End Property

    Public ReadOnly Property FuelUnits() As String
        Get
            Return Me.FuelUnits(m_Cfg.units_idx)
        End Get
    End Property

    Public ReadOnly Property FuelUnits(ByVal unit_idx As Integer) As String
        Get
            ' Out-of-range indices give ???.
            Dim units() As String = New String() {"GAL", "LBS", "LTR", "KGS"}
            If unit_idx > -1 And unit_idx < 4 Then
                Return units(unit_idx)
            End If
            Return "???"
        End Get
    End Property

    Public ReadOnly Property FuelFlowUnits(ByVal unit_idx As Integer) As String
        Get
            ' Same index rules as FuelUnits, for flow rate abbreviations.
            Dim units() As String = New String() {"GPH", "PPH", "LPH", "KGH"}
            If unit_idx > -1 And unit_idx < 4 Then
                Return units(unit_idx)
            End If
            Return "???"
        End Get
    End Property

    Public Property MainTankSize() As Integer
        Get
            ' Returns and sets m_Cfg.main_tank unchanged; no unit scaling is applied here.
            Dim scale_multiplier As Integer = IIf(Globals.EDM.Cfg.units_idx > 0, 1, 10)
            Return m_Cfg.main_tank
        End Get
        Set(ByVal value As Integer)
            m_Cfg.main_tank = value
        End Set
    End Property

    Public Property NeedFuelTable() As Boolean
        Set(ByVal value As Boolean)
            m_NeedFuelTbl = value
        End Set
        Get
            Return m_NeedFuelTbl
        End Get
    End Property

    Public Property EGT_in_F() As Boolean
        Set(ByVal value As Boolean)
            ' When the scale actually changes, the user is asked whether to convert every gauge
            ' with ConvertEngineTempScale. The prompt names the target scale by testing the old
            ' flag. EGT_Is_F is stored whether the user agrees, declines, or an exception is
            ' swallowed.
            Try
                If value <> m_Cfg.EGT_Is_F Then
                    If MessageBox.Show("Do you want to change engine gauge markings and scales to " & IIf(m_Cfg.EGT_Is_F, "Celsius", "Farenheit") & "?", "Engine temperature change", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        For Each g As Gauge In Gauges
                            ConvertEngineTempScale(g, value)
                        Next
                        m_DisplayChanged = True
                    End If
                End If
            Catch ex As Exception
            End Try
            m_Cfg.EGT_Is_F = value
        End Set
        Get
            Return m_Cfg.EGT_Is_F
        End Get
    End Property

    ' Array containing an object for each gauge (SWEET, etc) 
    Public ReadOnly Property Gauges() As Gauge()
        Get
            Return m_Gauges
        End Get
    End Property

    Public ReadOnly Property GaugeMap() As Byte()
        Get
            ' Maps display position to limit index. The array itself is returned, so callers can
            ' change the map in place.
            Return m_GaugeMap
        End Get
    End Property

    ' Array containing an object for each gauge's range data (SWEET, etc)
    Public ReadOnly Property Limits() As LimitData()
        Get
            Return m_Limits
        End Get
    End Property

    Public Property Cylinders() As Integer
        Get
            Dim ndx, ncyl As Integer

            ' The result is the highest of channels 6 to 9 with CHT or EGT enabled, or 4. Channel
            ' 5 isn't tested, so with only channels 1 to 5 enabled the result is 4.
            ncyl = 4 ' default
            If Cfg.CHT_Enabled(6) Or Cfg.EGT_Enabled(6) Then ncyl = 6
            If Cfg.CHT_Enabled(7) Or Cfg.EGT_Enabled(7) Then ncyl = 7
            If Cfg.CHT_Enabled(8) Or Cfg.EGT_Enabled(8) Then ncyl = 8
            If Cfg.CHT_Enabled(9) Or Cfg.EGT_Enabled(9) Then ncyl = 9


            Return ncyl
        End Get
        Set(ByVal Value As Integer)
            Dim ncyl As Integer
            ncyl = Value And &HF ' &HF = max # cylinders

            ' Clears channels 5 to 9, then enables channels 1 to Value. Channels 1 to 4 are never
            ' cleared here, so they stay enabled from any earlier setting.
            For ndx As Integer = 5 To 9
                Globals.EDM.Cfg.CHT_Enabled(ndx) = False
                Globals.EDM.Cfg.EGT_Enabled(ndx) = False
            Next
            For ndx As Integer = 1 To Value
                Globals.EDM.Cfg.CHT_Enabled(ndx) = True
                Globals.EDM.Cfg.EGT_Enabled(ndx) = True
            Next
        End Set
    End Property

    Public Property TailNumber() As String
        Get
            ' Spaces become underscores. A tail_no of Nothing makes Replace throw, and the getter
            ' then returns an empty string.
            Try
                Dim tn As String = m_Cfg.tail_no.Replace(" ", "_")
                Return tn
            Catch ex As Exception
                Return ""
            End Try
        End Get
        Set(ByVal Value As String)
            ' Empty input is ignored. Otherwise the value is upper-cased, spaces become
            ' underscores, and the configuration is marked changed.
            If Value.Length > 0 Then
                Me.CfgDataChanged = True
                DbgOut("Cfg changed in TailNumber")
                m_Cfg.tail_no = Value.ToUpper.Replace(" ", "_")
            End If
        End Set
    End Property

    Public Property Offline() As Boolean
        Get
            Return m_offline
        End Get
        Set(ByVal Value As Boolean)
            m_offline = Value
        End Set
    End Property


    Public Sub New()
        ' m_Cfg is still Nothing here, so LoadDefaults fills every slot with defaults built for
        ' version 0. ReadingEDM starts True, so the CfgDataChanged assignment below has no effect;
        ' that flag is already False.
        LoadDfltDisplay()
        m_DisplayChanged = False
        CfgDataChanged = False
    End Sub

    Public Function EDMReady() As Boolean

        ' Port.Ready(2) must succeed, then GetMode waits about two seconds for the mode reply and
        ' stores it in m_Mode. When the port isn't ready the function returns Nothing, which is
        ' False for a Boolean.
        If Port.Ready(2) Then
            m_Mode = GetMode(2)
            If m_Mode = Normal_Mode Or m_Mode = Calibration_Mode Then Return True
            Return False
        Else
            Return Nothing
        End If

    End Function

    Public Function FindEDM(ByVal BaudRate As Integer) As String

        ' Probes COM1 to COM8 at the given rate and returns the first name where EDMReady
        ' succeeds, or an empty string. The port is closed after each probe that opened it, with a
        ' one-second pause after a hit. Exceptions close the port and move on to the next name.
        MyStatus = "Searching for EDM"
        For ndx As Integer = 1 To 8
            Port.Name = "COM" & ndx
            Port.BaudRate = BaudRate

            MyStatus = "Checking for EDM on " & Port.Name
            Try
                m_Open = Port.Open
                If m_Open Then
                    ' The default baud rate for EDM900 / 930 is 9600 - the default for our ComPort object
                    If EDMReady() Then
                        MyStatus = "EDM found on " & Port.Name
                        Port.Close()
                        m_Open = False
                        System.Threading.Thread.Sleep(1000)
                        Return Port.Name
                    Else
                        MyStatus = "EDM not found"
                        Port.Close()
                        m_Open = False
                    End If
                End If
            Catch ex As Exception
                Try
                    Port.Close()
                    m_Open = False
                Catch

                End Try
            End Try
        Next
        Return ""

    End Function

    Private Sub DumpNVData()
        Dim ndx As Integer
        Dim outstr As String

        Try

            ' Hex dump of NVDATA, 16 bytes per row. Each row label is the offset where that row
            ' starts, so the second row reads 10. A partial last row is printed after the loop,
            ' and a missing NVDATA throws and is caught.
            outstr = "00: "
            DbgOut("    00 01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F")
            DbgOut("---------------------------------------------------")
            For ndx = 1 To NVDATA.Length
                outstr &= NVDATA(ndx - 1).ToString("X2") & " "
                If ndx Mod &H10 = 0 Then
                    DbgOut(outstr)
                    outstr = ndx.ToString("X2") & ": "
                End If
            Next
            DbgOut(outstr)
            DbgOut("")
        Catch ex As Exception
            DbgOut("DumpNVData() failed")
        End Try
    End Sub

    Public Function Open(ByVal PortName As String, ByVal BaudRate As Integer, Optional ByVal DoReset As Boolean = True) As Boolean
        Dim newSN As String
        Dim start_time As DateTime

        ' Steps run in a fixed order: open the port, confirm the unit answers, read the version
        ' and key type, optionally set the serial number and reset, raise the baud rate, pick the
        ' block size, then read and parse the block. Unless AutoMAPCal is set, it then loads
        ' defaults, Hobbs timers and gauge data. Later steps rely on Version and FullVersion from
        ' GetVersion and on m_Cfg from ParseNVData.
        Try
            ReadingEDM = True
            m_offline = True
            If PortName.StartsWith("COM") Then
                Port.Name = PortName
                Port.BaudRate = BaudRate

                MyStatus = "Opening " & Port.Name
                ProgressBarValue = 0
                m_Open = Port.Open
                If m_Open Then
                    ProgressBarValue = 5
                    ' There is a problem between the SW300 and the converter (3/23/2019)
                    System.Threading.Thread.Sleep(100)
                    ' The default baud rate for EDM900 / 930 is 9600 - the default for our ComPort object

                    If EDMReady() Then

                        ' The 30-second reset timeout below counts from here, so time spent on the
                        ' version and key queries is included.
                        start_time = Now
                        Try
                            System.Threading.Thread.Sleep(100)
                            GetVersion()
                            If Me.m_Beta > 0 Then
                                ' Bit 16384 of DebugLevel skips the beta warning.
                                If (EzCfgPrefs.Prefs.DebugLevel And 16384) = 0 Then
                                    If MessageBox.Show("This EDM contains Beta firmware and should not be used for flight.  Continue?", "Beta Firmware Detected", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                        Return False
                                    End If
                                End If
                            End If


                            ' The key query is sent only after 107775; the expected reply length
                            ' is 4 after 107827 and 3 before.
                            If Me.FullVersion > 107775 Then
                                If Not SendCommand("$J", IIf(Me.FullVersion > 107827, 4, 3)) Then
                                    Exit Try
                                End If
                                ' Return = "$J970" where last char is configuration type:
                                ' P = primary, T = TSO'd
                                Dim cfg_key_str As String = Me.GetStringResponse()
                                ' The last two characters are parsed with Val into PrimaryKey, and
                                ' the last character alone selects the key type below. Val stops
                                ' at the first non-digit, so a letter in the last place leaves
                                ' only the digit before it, and a letter in the second-last place
                                ' gives 0.
                                PrimaryKey = Val(cfg_key_str.Substring(cfg_key_str.Length - 2))
                                If Not AutoLoad Then
                                    If PrimaryKey <> PRIMARY_VAL.NON_PRIMARY Then
                                        CfgKeyType = KEY_TYPE.PRIMARY
                                    End If
                                    If Me.FullVersion > 107827 Then
                                        ' Prime, TSO or experimental key?
                                        Select Case cfg_key_str.Substring(cfg_key_str.Length - 1)
                                            Case "P"
                                                CfgKeyType = KEY_TYPE.PRIMARY
                                            Case "T"
                                                CfgKeyType = KEY_TYPE.TSO_ONLY
                                            Case "E"
                                                CfgKeyType = KEY_TYPE.EXPERIMENTAL
                                            Case Else
                                                CfgKeyType = KEY_TYPE.NONE
                                        End Select
                                    End If


                                    If (EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0 Then DbgOut("Configuration key: " & PrimaryKey.ToString)
                                End If
                            Else
                                ' This is not really guaranteeed to work using this older system
                                PrimaryKey = IIf(Globals.EDM.Cfg.IsPrimary, PRIMARY_VAL.READ_ONLY, PRIMARY_VAL.NON_PRIMARY)
                            End If
                        Catch ex As Exception

                        End Try
                        ' A positive clAutoSN makes Open set the serial number before anything is
                        ' read; on failure the port is closed and Open returns False.
                        If clAutoSN > 0 Then
                            If Not SetSN(clAutoSN) Then
                                MyStatus = "Failed to set serial number.  SN must be a number between 1 and 32767"
                                Port.Close()
                                ReadingEDM = False
                                Return False
                            End If
                        End If

                        If DoReset Then
                            MyStatus = "Resetting EDM on " & Port.Name
                            ' After the reset the unit is polled until ready. Each GetMode inside
                            ' EDMReady waits about three seconds, and the loop gives up once 30 s
                            ' have passed since start_time.
                            Globals.EDM.SWReset()
                            System.Threading.Thread.Sleep(5000)
                            While Not EDMReady()
                                If Now > start_time.AddSeconds(30) Then

                                    MyStatus = "EDM not responding"
                                    Port.Close()
                                    ReadingEDM = False
                                    Return False
                                End If
                            End While
                        End If
                        System.Threading.Thread.Sleep(1000)
                        ProgressBarValue = 10
                        ' May leave the port at a higher rate; every later command uses it.
                        NegotiateFasterBaudRate()
                    Else
                        MyStatus = "EDM not responding"
                        Port.Close()
                        ReadingEDM = False
                        Return False
                    End If
                    m_offline = False

                    MyStatus = "Reading EDM data"
                    m_DspTblLen = 40
                    ' A Version of 0, as left by a failed version reply, falls into the first
                    ' case.
                    Select Case Version
                        Case Is < 105
                            MyStatus = "Unable to read EDM Data (EDM version upgrade required - must be vers. 105 or above)"
                            Port.Close()
                            ReadingEDM = False
                            Return False
                        Case 105
                            m_NVDATA_SIZE = V105_NVDATA_SIZE
                        Case 106
                            m_NVDATA_SIZE = V106_NVDATA_SIZE
                        Case 107
                            m_NVDATA_SIZE = V107_NVDATA_SIZE
                        Case Else
                            MyStatus = "Unable to read EDM configuration (unknown version - EzConfig II upgrade required)"
                            Port.Close()
                            ReadingEDM = False
                            Return False
                    End Select

                    ' ReadNV returns Nothing unless two reads of exactly m_NVDATA_SIZE bytes
                    ' match; ParseNVData reports that case.
                    NVDATA = Me.ReadNV(m_NVDATA_SIZE)
                    If (EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0 Then
                        DbgOut("Data read from EDM:")
                        DbgOut("===================")
                        DumpNVData()
                    End If
                    If Not ParseNVData() Then ' parse and check CRC
                        Port.Close()
                        ReadingEDM = False
                        Return False
                    End If
                    If Not AutoMAPCal Then
                        If (EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0 Then
                            DbgOut("Current configuration for SN: " & Globals.EDM.SerialNumber)
                            DbgOut("====================================")
                            DbgOut(Globals.EDM.Cfg.ToString)
                            DbgOut("====================================")
                        End If
                        ' Turbine units display every gauge slot; piston units display 14.
                        If Globals.EDM.Cfg.Turbine_EDM Then
                            m_GaugeCnt = GaugeMax
                        Else
                            m_GaugeCnt = 14
                        End If
                        ' Loads defaults for every gauge whose limit isn't primary, so primary
                        ' gauges keep their current data before the device values are read.
                        LoadDefaults()

                        If Version > 103 Then ' version 103 had no Hobbs timers
                            MyStatus = "Reading Hobbs data"
                            If Not ReadHobsData() Then
                                MyStatus = "Failed to read Hobbs data. Try again."
                                ReadingEDM = False
                                Return False
                            End If

                            ProgressBarValue = 35
                            MyStatus = "Reading display configuration"

                            m_LowLimitAdded = False ' Will be set to 'true' by read routine
                            If Not GetGaugeCfg() Then
                                MyStatus = "Failed to read display configuration data. Click 'Start' or 'Next' button to try again."
                                ReadingEDM = False
                                Return False
                            End If

                        End If

                        ' Both level tables need readings in their first two points; if any of the
                        ' four is missing, the fuel table is flagged as needed.
                        If Globals.EDM.Cfg.lvl_lft(0).rdg > 0 And Globals.EDM.Cfg.lvl_lft(1).rdg > 0 And
                           Globals.EDM.Cfg.lvl_rht(0).rdg > 0 And Globals.EDM.Cfg.lvl_rht(1).rdg > 0 Then
                            NeedFuelTable = False
                        Else
                            NeedFuelTable = True
                        End If

                        DisplayChanged = m_LowLimitAdded ' Set if a low limit get added from a version 104 EDM
                    End If
                    CfgDataChanged = False

                    ReadingEDM = False

                    newSN = SerialNumber

                    Return True
                Else
                    MyStatus = "Failed to open " & Port.Name
                    Port.Close()
                    ReadingEDM = False
                    Return False
                End If
            Else
                MyStatus = "Bad com port name"
                Port.Close()
                ReadingEDM = False
                Return False
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
            MyStatus = "Internal error"
            ReadingEDM = False
            Return False
        End Try

    End Function

    ' This command is supported by firmware installed on EDMs 107.769 (summer 2019) and higher
    ' Try to set the fastest baud rate in list below.
    Private Sub NegotiateFasterBaudRate()
        ' Asks for 115200 first. An echo of the request means it was accepted. Any other
        ' recognized $DB reply names the rate the unit offers; that reply is sent back unchanged
        ' to confirm, and then the port is reopened at that rate. An unknown reply returns with
        ' the port at its old rate, and exceptions are swallowed.
        Dim br As Integer = &H1C200 ' 115200 default = $DBH
        Dim response As String = ""
        Dim baud_cmd As String
        Dim start_tm As DateTime

        Try
            start_tm = Now
            baud_cmd = "$DBH" & vbCr
            ' Firmware before 107852 keeps the current rate.
            If Me.FullVersion < 107852 Then Return

            ' 5 is the length of a $DB reply: four characters plus a carriage return.
            Port.SendCommand(baud_cmd, 5, False)
            response = Me.GetStringResponse()
            If response <> baud_cmd Then
                Select Case response
                    Case "$DBH" & vbCr
                        br = &H1C200 ' 115200
                    Case "$DBG" & vbCr
                        br = &HE100 ' 57600
                    Case "$DBF" & vbCr
                        br = &H9600 ' 38400
                    Case "$DBE" & vbCr
                        br = &H4B00 ' 19200
                    Case "$DBD" & vbCr
                        br = &H2580 ' 9600
                    Case Else
                        ' Bad command or the EDM does not support this feature
                        Return
                End Select
                baud_cmd = response
                Port.SendCommand(baud_cmd, 0, False)
            End If

            MyStatus = "Switching baud rate to " & br
            ' The new rate takes effect by closing the port and reopening it.
            Port.Close()
            Port.BaudRate = br
            Port.Open()
        Catch ex As Exception

        End Try
    End Sub

    Private Function ParseNVData() As Boolean

        ' All three objects are built from the same NVDATA buffer, and CfgData also gets Version
        ' and BuildNo. A primary configuration on firmware below 107 is refused, but m_Cal and
        ' m_Cfg have already been replaced by then.
        If NVDATA Is Nothing Then
            MyStatus = "Error reading EDM configuration"
            Return False
        End If
        ProgressBarValue = 15
        MyStatus = "Reading Calibration Data"
        m_Cal = New CalData(NVDATA)
        m_Cal.DebugLevel = EzCfgPrefs.Prefs.DebugLevel
        ProgressBarValue = 20
        MyStatus = "Reading Configuration Data"
        m_Cfg = New CfgData(NVDATA, Version, BuildNo)
        m_Cfg.DebugLevel = EzCfgPrefs.Prefs.DebugLevel
        If m_Cfg.IsPrimary And Version < 107 Then
            MyStatus = "Cannot configure this instrument for primary operations."
            Return False
        End If

        ProgressBarValue = 25
        MyStatus = "Reading Fuel Data"
        m_Fuel = New FuelData(NVDATA)
        ProgressBarValue = 30

        Return True

    End Function

    Public Function EraseDatalog()

        ' Offline, or when either confirmation isn't Yes, nothing is sent. $ZAP expects no reply,
        ' so only a send failure is reported.
        If Not m_offline Then
            If MsgBox("Have you downloaded the existing data log memory?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) <> MsgBoxResult.Yes Then Exit Function
            If MsgBox("Are you sure you want to erase all data log memory?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) <> MsgBoxResult.Yes Then Exit Function
            If Not SendCommand("$ZAP", 0) Then
                MessageBox.Show("Please try operation again.", "Operation timed out", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Function

    Private Function LoadGaugeDefault(ByVal limit_idx As Integer) As Boolean
        ' limit_idx picks both the gauge slot and its range, matching the layout where each gauge
        ' sits at its own limit index. Defaults are in gallons, so when the unit is open with
        ' another fuel unit the gauge is converted from unit 0.
        Try
            m_Gauges(limit_idx) = New Gauge(Globals.Dflt(limit_idx))
            m_Limits(limit_idx) = New LimitData(Globals.Dflt.Limits(limit_idx))
            ' Sorted so the points ascend, as SaveGaugeCfg and the alarm methods expect.
            m_Limits(limit_idx).Sort()
            DisplayChanged = True
            If Not Globals.EDM Is Nothing Then
                If Globals.EDM.IsOpen Then
                    If Globals.EDM.FuelUnitsIndex > 0 Then
                        ConvertGaugeUnits(m_Gauges(limit_idx), 0, Globals.EDM.FuelUnitsIndex)
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return False
    End Function

    Public Function LoadGaugeDefaults(ByVal limit_idx As Integer) As Boolean
        ' Globals.Dflt is rebuilt for the current firmware version before each single-gauge reset.
        Dim default_ver As Integer = m_Version

        ' Always create the default structure for the current (latest) version
        Globals.Dflt = New Defaults(default_ver)
        Return LoadGaugeDefault(limit_idx)

    End Function

    Public Function LoadDefaults() As Boolean
        ' Without m_Cfg (the constructor, or offline use), every slot gets defaults. With m_Cfg,
        ' slots whose existing gauge points at a primary limit are skipped, so m_Gauges must
        ' already be filled. Then the first m_GaugeCnt entries of the default map are copied;
        ' later map entries keep their old values.
        Dim default_ver As Integer = m_Version
        Globals.Dflt = New Defaults(default_ver)

        Try
            For ndx As Integer = 0 To m_Gauges.Length - 1
                If m_Cfg Is Nothing Then
                    LoadGaugeDefault(ndx)
                Else
                    If (Not IsPrimary(Gauges(ndx).DispCfg.limit_idx)) Then
                        LoadGaugeDefault(ndx)
                    End If
                End If
            Next
            Array.Copy(Dflt.MappedGauges, m_GaugeMap, m_GaugeCnt)

            Return True
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

        End Try
        Return False
    End Function

    Public Function LoadDfltDisplay() As Boolean
        Try
            LoadDefaults()
            Return True
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

        End Try
        Return False
    End Function


    Public Function SaveAll() As Boolean
        ' Refuses while calibration data is marked changed; InitAmps, SetOATUp, SetOATDown and
        ' CalibrateMAP set that mark. With nothing changed, it returns True without talking to the
        ' unit. AutoMAPCal writes only the block. Otherwise, CfgIsValid may fill in defaults or
        ' report errors, then gauge data is written, then the block. The block write gets three
        ' tries.
        Dim sctr As Integer = 3 ' Max number of tries to save changes
        ProgressBarValue = 0

        If Me.Cal.Changed Then
            MessageBox.Show("Saving changes aborted to prevent modification of calibration data.", "Aborted", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If Me.CfgDataChanged Or Me.DisplayChanged Then
            If AutoMAPCal Then
                Do While sctr > 0
                    MyStatus = "Writing EDM configration"
                    If (EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0 Then
                        DbgOut("New configuration:")
                        DbgOut("==================")
                        DbgOut(Globals.EDM.Cfg.ToString)
                        DbgOut("==================")
                    End If
                    ' WriteNV serializes m_Cfg into NVDATA itself, so passing NVDATA sends the
                    ' current configuration.
                    If WriteNV(NVDATA) Then
                        ProgressBarValue = 95
                        MyStatus = "EDM configuration complete"
                        ProgressBarValue = 100
                        DisplayChanged = False
                        CfgDataChanged = False
                        If AutoLoad Then
                            StatusOut("=======================")
                            StatusOut("Data sent to EDM:")
                            StatusOut("=======================")
                            StatusOut(m_Cfg.ToString)
                        End If
                        Return True
                    End If
                    sctr = sctr - 1
                Loop
                Return False
            Else
                Dim errs As Object
                ' CfgIsValid also changes m_Cfg, replacing some zero or low alarms with the
                ' gauges' current alarm points.
                errs = CfgIsValid()
                If errs <> "" Then
                    MyStatus = "Invalid configuration detected. Not saved." & vbCrLf & errs
                    MessageBox.Show(errs, "Invalid Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' If the gauge writes fail, the block isn't written and the method returns False.
                If SaveGaugeCfg() Then
                    ProgressBarValue = ProgressBarValue + 3
                    Do While sctr > 0
                        MyStatus = "Writing EDM configration"
                        If (EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0 Then
                            DbgOut("New configuration:")
                            DbgOut("==================")
                            DbgOut(Globals.EDM.Cfg.ToString)
                            DbgOut("==================")
                        End If
                        If WriteNV(NVDATA) Then
                            ProgressBarValue = 95
                            MyStatus = "EDM configuration complete"
                            ProgressBarValue = 100
                            DisplayChanged = False
                            CfgDataChanged = False
                            If AutoLoad Then
                                StatusOut("=======================")
                                StatusOut("Data sent to EDM:")
                                StatusOut("=======================")
                                StatusOut(m_Cfg.ToString)
                            End If
                            Return True
                        End If
                        sctr = sctr - 1
                    Loop
                End If
            End If
            Return False
        Else ' no CFG changes
            Return True
        End If

    End Function

    Public Function Close()
        Port.Close()
        m_Open = False
    End Function

    Public Function InitAmps() As Boolean

        ' A successful $A marks calibration as changed, which makes SaveAll refuse afterwards.
        If Not m_offline Then
            If SendCommand("$A", 0) Then
                m_Cal.Changed = True
            Else
                MessageBox.Show("Please try operation again.", "Operation timed out", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Function

    Public Function GetGauge(ByVal DispIdx As Byte) As Gauge
        Dim limit_idx As Byte
        ' Display position to gauge; for example, position 0 with map entry 19 returns
        ' m_Gauges(19).
        limit_idx = m_GaugeMap(DispIdx)
        Return m_Gauges(limit_idx)
    End Function

    Public Function SetGauge(ByVal ValueIdx As Object, ByVal DispIdx As Object) As Boolean
        Try
            ' Both arguments are Object and convert implicitly. A position outside 0 to 27, or a
            ' value above 255, throws and gives False.
            m_GaugeMap(DispIdx) = ValueIdx
            Return True
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then
                If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
            End If
        End Try
        Return False

    End Function

    Public Sub SWReset()

        Try
            ' If the port is closed, it opens the preferred port at 19200 and closes it again
            ' afterwards; a port that was already open stays open. Up to 30 readiness polls run,
            ' and $ZOT is sent even if none succeeded. The status becomes EDM NOT reset only when
            ' no port could be opened or an exception occurred.
            Dim error_if_closed As Boolean = Not m_Open

            If Not m_Open Then ' try to open it
                If EzCfgPrefs.Prefs.ComPort.StartsWith("COM") Then
                    Port.Name = EzCfgPrefs.Prefs.ComPort
                    Port.BaudRate = 19200

                    MyStatus = "Opening " & Port.Name
                    ProgressBarValue = 0
                    m_Open = Port.Open

                End If
            End If
            If m_Open = True Then
                For ndx As Integer = 1 To 30
                    If Me.EDMReady Then
                        Exit For
                    End If
                Next
                ' If the port is now open, reset the EDM
                If Not SendCommand("$ZOT", 0) Then
                    MessageBox.Show("Please try operation again.", "Operation timed out", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                MyStatus = "EDM reset"
                If error_if_closed Then
                    Port.Close()
                    m_Open = False
                End If
                Exit Sub
            End If

        Catch ex As Exception

        End Try
        MyStatus = "EDM NOT reset"

    End Sub


    Public Function SetTimeDate(ByVal DT As DateTime) As Boolean
        Try
            Dim span As System.TimeSpan
            Dim cmd_str As String

            ' Sends the time 3 seconds ahead as $T plus 12 digits: month, day, two-digit year,
            ' 24-hour hour, minutes and seconds. When offline it returns False, the default value.
            If Not m_offline Then
                span = New System.TimeSpan(0, 0, 3)
                DT = DT.Add(span)

                cmd_str = "$T" & DT.ToString("MMddyyHHmmss")
                Return SendCommand(cmd_str, 0)

            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
            Return False
        End Try
    End Function


    Private Function GetSN(ByVal FromKey As Boolean) As Integer
        Dim sn_str As String
        Dim cmd_str As String
        Dim value As Integer

        Try
            ' $sR reads the key's serial number and $SR the unit's. A 7-byte reply is expected and
            ' parsed with Val. A failed send shows a message but still tries to parse; only an
            ' exception gives -1.
            cmd_str = IIf(FromKey, "$sR", "$SR")
            If Not SendCommand(cmd_str, 7) Then
                MsgBox("Failed to read EDM serial number")
            End If
            value = Val(GetStringResponse)
            Return value

        Catch ex As Exception

        End Try
        Return -1
    End Function

    Public Function SetSN(ByVal SN As String) As Boolean
        Dim cmd_str As String

        Try
            ' Requires an open port and a number of at most five characters no larger than 32767;
            ' UnlockPrimary must succeed before anything is written. Numbers go out zero-padded to
            ' five digits, so 42 becomes $S00042.
            If m_Open Then
                If SN.Length > 5 Or Val(SN) > 32767 Then
                    Return False
                End If

                If UnlockPrimary() Then
                    Try
                        ' The local calibration copy is updated before any write has succeeded.
                        m_Cal.ser_num = SN
                    Catch ex As Exception

                    End Try


                    ' READ_WRITE writes both unit and key, READ_ONLY refuses, and NON_PRIMARY
                    ' writes only the unit. Any other PrimaryKey value falls through to False.
                    Select Case PrimaryKey
                        Case PRIMARY_VAL.READ_WRITE
                            cmd_str = "$S" & SN.PadLeft(5, "0"c)
                            If Not SendCommand(cmd_str, 0) Then
                                MsgBox("Failed to update EDM serial number")
                            End If

                            cmd_str = "$s" & SN.PadLeft(5, "0"c)
                            If Not SendCommand(cmd_str, 0) Then
                                MsgBox("Failed to update primary key serial number")
                            End If

                            ' On later firmware, both numbers are read back and must equal SN for
                            ' success.
                            If Me.FullVersion > 107786 Then ' early versions would crash when the SR command was sent
                                If GetSN(False) = SN Then
                                    If GetSN(True) = SN Then
                                        Return True
                                    Else
                                        MsgBox("Failed to update primary key serial number")
                                    End If
                                Else
                                    MsgBox("Failed to update EDM serial number")
                                End If
                                Return False
                            Else
                                Return True ' don't have a way to verify
                            End If
                        Case PRIMARY_VAL.READ_ONLY
                            MsgBox("Primary key serial number is read-only")
                            Return False
                        Case PRIMARY_VAL.NON_PRIMARY
                            cmd_str = "$S" & SN.PadLeft(5, "0"c)
                            If Not SendCommand(cmd_str, 0) Then
                                MsgBox("Failed to update EDM serial number")
                            End If
                            If Me.FullVersion > 107786 Then ' early versions would crash when the SR command was sent
                                If GetSN(False) = SN Then
                                    Return True
                                Else
                                    MsgBox("Failed to update EDM serial number")
                                End If
                                Return False
                            Else
                                Return True ' don't have a way to verify
                            End If
                    End Select

                End If
            End If

        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return False
    End Function


    Public Function GetOAT() As Double
        Dim ndx As Integer
        Dim bytes() As Byte
        Dim response As String = ""
        Dim value As Double

        If Not m_offline Then
            ' A reply of 072 gives 72, and -05 gives -5.
            SendCommand("$O?", 3)
            bytes = GetResponse()
            If bytes Is Nothing Then Return 0

            ' The reply is read as exactly 3 ASCII bytes and parsed with Val. When offline, or
            ' with no reply, the result is 0.
            For ndx = 0 To 2
                response &= Chr(bytes(ndx))
            Next

            value = Val(response)

            Return value
        End If
    End Function

    Public Function SetOATUp()

        Try
            ' Steps the unit's reference by one and mirrors the step in m_Cal.reft_val without
            ' reading it back. Marking calibration as changed makes SaveAll refuse afterwards.
            If Not m_offline Then
                SendCommand("$O+", 0)
                m_Cal.reft_val += 1
                DbgOut("REFT = " & m_Cal.reft_val)
                m_Cal.Changed = True
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try

    End Function

    Public Function SetOATDown()
        Try
            ' Same as SetOATUp, in the other direction.
            If Not m_offline Then
                SendCommand("$O-", 0)
                m_Cal.reft_val -= 1
                DbgOut("REFT = " & m_Cal.reft_val)
                m_Cal.Changed = True
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
    End Function

    ' Return current high limit
    Public Function GetHighLimit(ByRef limit_idx As Integer) As Short

        ' With more than two points, the alarm is the second-highest point; otherwise it is the
        ' highest. {0, 50, 200, 250} gives 200, and {0, 250} gives 250. An error returns Nothing,
        ' which becomes 0 as a Short.
        Try
            Dim limit As LimitData

            limit = Globals.EDM.Limits(limit_idx)
            If limit.RangeCnt > 2 Then
                Return limit(limit.RangeCnt - 2) ' low alarm value
            Else
                Return limit(limit.RangeCnt - 1) ' high alarm value
            End If
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ' Return current low limit
    Public Function GetLowLimit(ByRef limit_idx As Integer) As Short

        ' With more than two points, the alarm is point 1; otherwise it is point 0. {0, 50, 200,
        ' 250} gives 50.
        Try
            Dim limit As LimitData

            limit = Globals.EDM.Limits(limit_idx)
            If limit.RangeCnt > 2 Then
                Return limit(1) ' low 2nd lowest value
            Else
                Return limit(0) ' low 2nd lowest value
            End If
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Public Function SetHighLimit(ByRef limit_idx As Integer, ByVal value As Integer) As Boolean

        ' Writes value into the alarm point chosen as in GetHighLimit and raises the top point to
        ' match if needed. For example, {0, 50, 200, 250} with 300 becomes {0, 50, 300, 300}.
        Try
            Dim limit As LimitData = Globals.EDM.Limits(limit_idx)
            Dim ndx As Integer = IIf(limit.RangeCnt > 2, limit.RangeCnt - 2, limit.RangeCnt - 1)

            If limit(ndx) <> value Then
                limit(ndx) = value
                DisplayChanged = True
            End If
            ' The top point is raised to the new value when needed, so the points stay ascending.
            If limit(limit.RangeCnt - 1) < value Then
                limit(limit.RangeCnt - 1) = value
                DisplayChanged = True
            End If

            ' The overload reads back the point just written and stores it in the matching
            ' configuration field.
            Return SetHighLimit(limit_idx)
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return Nothing

    End Function

    Public Function SetHighLimit(ByRef limit_idx As Integer) As Boolean

        ' Copies the current high alarm point into the configuration field for this limit index.
        ' Turbine and piston units use different index tables. An unlisted index only suppresses
        ' the status message, and negative points are stored as 0.
        Try
            Dim limit As LimitData
            Dim value As Integer
            Dim no_msg = True
            ' Divides the value in the status text for fields held in tenths, so a battery point
            ' of 145 is reported as 14.5.
            Dim scale_multiplier As Integer = 1

            limit = Globals.EDM.Limits(limit_idx)

            If limit.RangeCnt > 2 Then
                value = limit(limit.RangeCnt - 2) ' low alarm value
            Else
                value = limit(limit.RangeCnt - 1) ' high alarm value
            End If
            If value < 0 Then value = 0
            If Globals.TurbineMode Then
                Select Case limit_idx

                    Case 0
                        Globals.EDM.Cfg.amp_lim = value
                    Case 20 ' BATV
                        Globals.EDM.Cfg.bat_hi = value
                        scale_multiplier = 10
                    Case 4 ' FLIP
                        Globals.EDM.Cfg.fp_hi = value
                    Case 12 ' OILT
                        Globals.EDM.Cfg.oilt_hi = value
                    Case 13 ' OILP
                        Globals.EDM.Cfg.oilp_hi = value
                    Case 18 ' TQ
                        Globals.EDM.Cfg.Torque_lim = value
                    Case 10 ' NP
                        Globals.EDM.Cfg.Np_lim = value
                    Case 9 ' NG
                        Globals.EDM.Cfg.Ng_hi_lim = value
                    Case 5 ' ITT
                        Globals.EDM.Cfg.ITT_lim = value
                    Case Else
                        no_msg = False
                End Select
            Else
                ' In AutoLoad, piston gauges that don't require a high alarm get double the point,
                ' except indices 6 and 20; 200 becomes 400.
                If AutoLoad And Not Globals.EDM.Gauges(limit_idx).HighAlarmReqd Then
                    If limit_idx <> 6 And limit_idx <> 20 Then
                        value = value * 2
                    End If
                End If
                Select Case limit_idx

                    Case 0
                        Globals.EDM.Cfg.amp_lim = value
                    Case 1 ' BATV
                        Globals.EDM.Cfg.bat_hi = value
                        scale_multiplier = 10
                    Case 3 ' CHT
                        Globals.EDM.Cfg.hi_cht = value
                    Case 4 ' CLD
                        Globals.EDM.Cfg.hi_cld = value
                    Case 5 ' dIF
                        Globals.EDM.Cfg.egt_dif = value
                    Case 6 ' EGT
                        Globals.EDM.Cfg.hi_tit = value
                    Case 8 ' FLIP
                        If (Globals.EDM.Cfg.FPTransducer < 3) Then
                            Globals.EDM.Cfg.fp_hi = value
                            scale_multiplier = 10
                        Else
                            ' When the fuel pressure gauge shows tenths (DP_BIT set), the
                            ' displayed point is divided by 10 for the field, so 355 is passed as
                            ' 35.5.
                            If Globals.EDM.FullVersion > 107827 Then
                                ' Versions after this one convert the FP scale to PSI in the EDM
                                If (Globals.EDM.Gauges(Globals.MFD_MAP_IDX.FUELP_MAP_IDX).DispCfg.dp_loc And DP_Flags.DP_BIT) > 0 Then
                                    Globals.EDM.Cfg.fp_hi = value / 10 ' Convert displayed value back to PSI
                                Else
                                    Globals.EDM.Cfg.fp_hi = value
                                End If
                            Else
                                Globals.EDM.Cfg.fp_hi = value
                            End If
                        End If
                    Case 14 ' MAP
                        Globals.EDM.Cfg.map_lim = value
                        scale_multiplier = 10
                    Case 16 ' OILT
                        Globals.EDM.Cfg.oilt_hi = value
                    Case 17 ' OILP
                        Globals.EDM.Cfg.oilp_hi = value
                    Case 19 ' RPM
                        Globals.EDM.Cfg.rpm_lim = value
                    Case 20 ' TIT
                        Globals.EDM.Cfg.hi_tit = value
                    Case Else
                        no_msg = False
                End Select
            End If
            ' No status line is written in AutoLoad or for unlisted indices.
            If no_msg And Not AutoLoad Then
                StatusOut(Globals.GetLabel(limit_idx) & " high limit set to " & (value / scale_multiplier))
            End If
            Return True
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then
                DbgOut(ex.ToString)
            End If
        End Try
        Return Nothing
    End Function


    Public Function SetLowLimit(ByRef limit_idx As Integer, ByVal value As Integer) As Boolean

        ' Ranges with fewer than three points have no low alarm point and are refused. Values
        ' above 65535 are skipped but reported as success, and zero keeps the current point.
        ' Otherwise point 1 takes the value, and point 0 drops to it if point 0 is now larger:
        ' {10, 20, 80} with 5 becomes {5, 5, 80}.
        Try
            Dim limit As LimitData

            limit = Globals.EDM.Limits(limit_idx)

            If value > 65535 Then
                ' strange values - do not set
                Return True
            End If


            If limit.RangeCnt < 3 Then
                ' Changes in the limits are not allowed 
                Return False
            End If

            If value = 0 Then ' use default value if zero (low-limit add-on for version 104)
                If limit.RangeCnt > 2 Then
                    value = limit(1)
                Else
                    value = limit(0)
                End If
            End If

            If limit.RangeCnt > 2 Then
                If limit(1) <> value Then
                    limit(1) = value
                    DisplayChanged = True
                End If
                If limit(1) < limit(0) Then ' lowest values must always be <= next highest value to be sent to the EDM
                    limit(0) = value
                    DisplayChanged = True
                End If

            Else
                If limit(0) <> value Then
                    limit(0) = value
                    DisplayChanged = True
                End If

            End If

            ' Copies the result into m_Cfg through the one-argument overload; that call's return
            ' value is ignored.
            SetLowLimit(limit_idx)

            Return True
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return Nothing

    End Function

    ' Set low limit using the LimitData object values
    Public Function SetLowLimit(ByRef limit_idx As Integer) As Boolean

        ' Copies the current low alarm point into the configuration field for this limit index,
        ' using separate turbine and piston tables. Negative values become 0 unless Diesel_Enable
        ' is set. Fuel fields use a divisor of 10 in the status text only when the unit is
        ' gallons.
        Try
            Dim limit As LimitData
            Dim value As Integer
            Dim no_msg As Boolean = True
            Dim scale_multiplier As Integer = 1

            limit = Globals.EDM.Limits(limit_idx)
            If limit.RangeCnt > 2 Then
                value = limit(1) ' low 2nd lowest value
            Else
                value = limit(0) ' low 2nd lowest value
            End If
            If Not Globals.EDM.Cfg.Diesel_Enable And value < 0 Then value = 0
            If Globals.TurbineMode Then
                Select Case limit_idx
                    Case 20 ' BATV
                        Globals.EDM.Cfg.bat_lo = value
                        scale_multiplier = 10
                    Case 2 ' CDT
                        Globals.EDM.Cfg.low_end = value
                    Case 4 ' FLIP
                        Globals.EDM.Cfg.fp_lo = value
                    Case 12 ' OILT
                        Globals.EDM.Cfg.oilt_lo = value
                    Case 13 ' OILP
                        Globals.EDM.Cfg.oilp_lo = value
                    Case 15 ' REM (SOC)
                        Globals.EDM.Cfg.low_rem = value
                        scale_multiplier = IIf(Globals.EDM.FuelUnitsIndex = 0, 10, 1)
                    Case 9 ' FLSH (NG hi)
                        Globals.EDM.Cfg.Ng_lo_lim = value
                        scale_multiplier = 10
                    Case Else
                        no_msg = False
                End Select
            Else
                ' Should not be here if the alarm does not supporrt this setting
                If AutoLoad And Not Globals.EDM.Gauges(limit_idx).LowAlarmReqd Then
                    value = 0
                End If
                Select Case limit_idx
                    Case 1 ' BATV
                        Globals.EDM.Cfg.bat_lo = value
                        scale_multiplier = 10
                    Case 22 ' CDT
                        Globals.EDM.Cfg.low_end = value
                    Case 8 ' FLIP
                        If (Globals.EDM.Cfg.FPTransducer < 3) Then
                            Globals.EDM.Cfg.fp_lo = value
                            scale_multiplier = 10
                        Else
                            If Globals.EDM.FullVersion > 107827 Then
                                ' Version after this convert the FP scale to PSI in the EDM
                                If (Globals.EDM.Gauges(Globals.MFD_MAP_IDX.FUELP_MAP_IDX).DispCfg.dp_loc And DP_Flags.DP_BIT) > 0 Then
                                    Globals.EDM.Cfg.fp_lo = value / 10
                                Else
                                    Globals.EDM.Cfg.fp_lo = value
                                End If
                            Else
                                Globals.EDM.Cfg.fp_lo = value
                            End If
                        End If
                    Case 16 ' OILT
                        Globals.EDM.Cfg.oilt_lo = value
                    Case 17 ' OILP
                        Globals.EDM.Cfg.oilp_lo = value
                    Case 18 ' REM (SOC)
                        Globals.EDM.Cfg.low_rem = value
                        scale_multiplier = IIf(Globals.EDM.FuelUnitsIndex = 0, 10, 1)
                    Case 7 ' FLIPH
                        Globals.EDM.Cfg.ff_lo = value
                        scale_multiplier = IIf(Globals.EDM.FuelUnitsIndex = 0, 10, 1)
                    Case 14 ' MAP
                        Globals.EDM.Cfg.map_low_lim = value
                        scale_multiplier = 10
                    Case 12 ' LTL
                        ' Left and right tank alarms are kept equal, and are changed only while
                        ' LowLVLLAlarm is already above zero; once it is 0, neither changes here.
                        If Globals.EDM.FullVersion > 107775 Then
                            ' Set both left and right fuel low limits to 0 to remove.
                            ' Non-zero values do not affect the tank used.

                            If Globals.EDM.Cfg.LowLVLLAlarm > 0 Then
                                scale_multiplier = IIf(FuelUnitsIndex = 0, 10, 1)
                                Globals.EDM.Cfg.LowLVLLAlarm = value
                                Globals.EDM.Cfg.LowLVLRAlarm = value
                            End If
                        Else
                            no_msg = False
                        End If
                    Case 13 ' LTR
                        ' Same rule as the left tank: both alarms take the value together.
                        If Globals.EDM.FullVersion > 107775 Then
                            ' Set both left and right fuel low limits to 0 to remove.
                            ' Non-zero values do not affect the tank used.

                            If Globals.EDM.Cfg.LowLVLLAlarm > 0 Then
                                scale_multiplier = IIf(FuelUnitsIndex = 0, 10, 1)
                                Globals.EDM.Cfg.LowLVLRAlarm = value
                                Globals.EDM.Cfg.LowLVLLAlarm = value
                            End If
                        Else
                            no_msg = False
                        End If
                    Case Else
                        no_msg = False
                End Select
            End If


            If no_msg And Not AutoLoad Then
                StatusOut(Globals.GetLabel(limit_idx) & " low limit set to " & (value / scale_multiplier))
            End If
            Return True
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return Nothing

    End Function

    ' This stuff probably does not work as it should
    Public Function EnableChannel(ByVal idx As Integer)
        ' Sets the enable flag only for the listed indices; any other index changes nothing.
        Select Case idx
            Case 0
                m_Cfg.Amp1_Enable = True
            Case 1
                m_Cfg.Bat1_Enable = True
            Case 2
                m_Cfg.CDT_Enable = True
            Case 17
                m_Cfg.FuelF_Enable = True
            Case 18
                m_Cfg.FuelP_Enable = True
            Case 21
                m_Cfg.IAT_Enable = True
            Case 22
                m_Cfg.LVLL_Enable = True
            Case 23
                m_Cfg.LVLR_Enable = True
            Case 24
                m_Cfg.MAP_Enable = True
            Case 25
                m_Cfg.OAT_Enable = True
            Case 26
                m_Cfg.OilT_Enable = True
            Case 27
                m_Cfg.OilP_Enable = True
            Case 29
                m_Cfg.RPM_Enable = True
            Case 30
                m_Cfg.TIT1_Enable = True
        End Select
    End Function

    Public Function WriteNVFile(ByVal fname As String) As Boolean

        ' Serializes m_Cfg to XML, first stamping EzCfg_Build with the build part of the running
        ' program's file version. On error, the status gets the exception text and the method
        ' returns False.
        Try
            Dim writer As System.IO.TextWriter
            Dim x As New Xml.Serialization.XmlSerializer(GetType(CfgData))

            writer = New System.IO.StreamWriter(fname)
            Dim versionInfo As FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
            m_Cfg.EzCfg_Build = versionInfo.FileBuildPart

            x.Serialize(writer, m_Cfg)
            writer.Close()

        Catch ex As Exception
            MyStatus = ex.ToString
            Return False
        End Try
        Return True

    End Function

    Public Function ReadNVFile(ByVal fname As String) As Boolean

        ' Deserializes a CfgData from XML into a temporary object and merges it into m_Cfg with
        ' LoadOfflineData, creating m_Cfg if none exists. When offline with no version read, the
        ' file's EDM_Version becomes the working version.
        Try
            Dim x As New Xml.Serialization.XmlSerializer(GetType(CfgData))
            Dim fs As New System.IO.FileStream(fname, IO.FileMode.Open, IO.FileAccess.Read)
            Dim tmp As New CfgData

            tmp = CType(x.Deserialize(fs), CfgData)
            fs.Close()
            If tmp Is Nothing Then
                MessageBox.Show("File not loaded")
            End If
            If m_Cfg Is Nothing Then m_Cfg = New CfgData ' offline
            m_Cfg.LoadOfflineData(tmp)
            If m_offline And Globals.EDM.Version = 0 Then ' opening from Design panel
                m_Cfg.EDM_Version = tmp.EDM_Version
                m_Version = m_Cfg.EDM_Version
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
            Return False
        End Try
        ' With a unit open, both change flags are set so that SaveAll writes the loaded data;
        ' otherwise both are cleared.
        If Globals.EDM.IsOpen Then
            CfgDataChanged = True
            DisplayChanged = True
        Else
            CfgDataChanged = False
            DisplayChanged = False
        End If
        Return True

    End Function

    Public Function WriteDcfFile(ByVal fname As String) As Boolean
        Dim fnum As Integer
        Dim gauge_size, dataSz, gauges_max_byte_offset, limit_size, limits_max_byte_offset As Integer
        Dim bytedata() As Byte
        Dim ndx, offset As Integer
        Dim b() As Byte
        Dim l() As Byte

        Try

            ' The binary layout is every gauge's display record, then every range, then the raw
            ' GaugeMax-byte map; each record takes the size of entry 0. With 17-byte and 13-byte
            ' records the file is 28 * 17 + 28 * 13 + 28 = 868 bytes, and ReadDcfFile requires
            ' exactly that total.
            gauge_size = m_Gauges(0).DispCfg.Size
            limit_size = m_Limits(0).Size

            gauges_max_byte_offset = m_Gauges.Length * gauge_size
            limits_max_byte_offset = m_Limits.Length * limit_size
            ' A .cfg name becomes .dcf; for example, SETUP.CFG becomes SETUP.dcf.
            If fname.ToUpper.EndsWith(".CFG") Then
                fname = fname.Substring(0, fname.Length - 3) & "dcf"
            End If
            fnum = FreeFile()
            FileOpen(fnum, fname, OpenMode.Binary, OpenAccess.Write)

            ReDim bytedata(gauges_max_byte_offset - 1)
            ReDim l(limits_max_byte_offset - 1)

            For ndx = 0 To m_Gauges.Length - 1
                offset = ndx * gauge_size
                b = m_Gauges(ndx).DispCfg.ToBytes()
                Array.Copy(b, 0, bytedata, offset, gauge_size)
            Next
            For ndx = 0 To m_Limits.Length - 1
                offset = ndx * limit_size
                b = m_Limits(ndx).ToBytes()
                Array.Copy(b, 0, l, offset, limit_size)
                DbgOut(m_Limits(ndx).ToString)
            Next
            FilePut(fnum, bytedata)
            FilePut(fnum, l)
            FilePut(fnum, m_GaugeMap)

            FileClose(fnum)
            Return True

        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
            Try
                FileClose(fnum)
            Catch ex2 As Exception
                If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex2.ToString)
            End Try

        End Try
        Return False
    End Function

    Private Function GetLabel(ByVal g_idx As Byte) As String

        ' g_idx is a gauge slot, and the label is cached in m_Labels under that gauge's limit
        ' index. Outside AutoLoad, the gauge's own label is first replaced by the standard label
        ' for its limit index, and an empty result also falls back to it. Errors fall back to the
        ' standard label, then to ---.
        Dim ndx As Object
        Try
            ndx = m_Gauges(g_idx).DispCfg.limit_idx
            If Not AutoLoad Then
                m_Gauges(g_idx).DispCfg.label = Globals.GetLabel(ndx)
            End If
            m_Labels(ndx) = m_Gauges(g_idx).DispCfg.label

            If m_Labels(ndx) = "" Then
                m_Labels(ndx) = Globals.GetLabel(ndx)
            End If
            Return m_Labels(ndx)
        Catch ex As Exception
            Try
                Return Globals.GetLabel(m_Gauges(g_idx).DispCfg.limit_idx)
            Catch ex2 As Exception

            End Try
        End Try
        Return "---"

    End Function

    Public Function ReadDcfFile(ByVal fname As String) As Boolean
        Dim dataSz As Integer
        Dim fnum As Integer
        Dim ndx, offset, gauge_size, gauges_max_byte_offset, limit_size As Integer
        Dim limits_max_byte_offset, gauge_map_max_byte_offset As Integer
        Dim bytedata() As Byte
        Dim gcfg As DisplayCfgData
        Dim l As LimitData
        Dim data() As Byte
        Dim lcnt As Integer

        ' Sizes come from the current arrays, so gauge defaults are loaded first if slot 0 is
        ' empty. The file must be exactly the size WriteDcfFile produces; it is sliced in the same
        ' order, each range is sorted, and the map is copied last. A size mismatch or a missing
        ' file shows a message and returns False.
        Try
            Try
                ' If this block throws, the sizes stay 0 and the size check below rejects any
                ' non-empty file.
                If m_Gauges.Length = 0 Or m_Gauges(0) Is Nothing Then
                    Globals.EDM.LoadDfltDisplay()
                End If
                gauge_size = m_Gauges(0).DispCfg.Size
                limit_size = m_Limits(0).Size

                gauges_max_byte_offset = (m_Gauges.Length * gauge_size)

                limits_max_byte_offset = (m_Limits.Length * limit_size)
                gauge_map_max_byte_offset = (gauges_max_byte_offset + limits_max_byte_offset + m_GaugeMap.Length)
            Catch ex As Exception

            End Try

            If fname.ToUpper.EndsWith(".CFG") Then
                fname = fname.Substring(0, fname.Length - 3) & "dcf"
            End If
            If IO.File.Exists(fname) Then
                fnum = FreeFile()
                FileOpen(fnum, fname, OpenMode.Binary, OpenAccess.Read)
                dataSz = FileLen(fname)
                ReDim bytedata(dataSz - 1)

                FileGet(fnum, bytedata)

                FileClose(fnum)

                lcnt = bytedata.Length
                If lcnt = gauge_map_max_byte_offset Then

                    For ndx = 0 To m_Gauges.Length - 1
                        ReDim data(gauge_size - 1)
                        offset = ndx * gauge_size
                        Array.Copy(bytedata, offset, data, 0, gauge_size)

                        ' Each gauge slot keeps its Gauge object and only its display record is
                        ' replaced; GetLabel then refreshes the cached label.
                        m_Gauges(ndx).DispCfg = New DisplayCfgData(data)
                        GetLabel(ndx)
                    Next
                    For ndx = 0 To m_Limits.Length - 1
                        ReDim data(limit_size - 1)
                        offset = (ndx * limit_size) + (m_Gauges.Length * gauge_size)
                        Array.Copy(bytedata, offset, data, 0, limit_size)
                        m_Limits(ndx) = New LimitData(data)
                        m_Limits(ndx).Sort()
                    Next
                    offset = (gauges_max_byte_offset + limits_max_byte_offset)
                    Array.Copy(bytedata, offset, m_GaugeMap, 0, GaugeMax)
                Else
                    MsgBox("File size error.  Unable to load gauge configuration")
                    Return False
                End If
                Return True
            Else
                MsgBox("Display configuration file (" & fname & ") missing.")
            End If
            Return False
        Catch ex As Exception
            Try
                FileClose(fnum)
            Catch

            End Try
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

        End Try
        Return False
    End Function

    Public Function CalibrateMAP(ByVal map_val As Integer) As Boolean
        Dim ndx As Integer

        ' On success, calibration is marked changed, which makes SaveAll refuse afterwards. Older
        ' firmware gets a bare $P and counts as done after a 4-second wait, with no readback.
        Try

            MyStatus = "Calibrating MAP and setting Fuel-P to zero"
            If (FullVersion > 107854) Then
                ' Newer firmware takes the value and is checked by reading it back: the number from
                ' character 7 of the 11-byte reply on must equal map_val, so "295" matches 295 and
                ' "1400" matches 1400. There are 20 tries, about 5.5 s apart.
                For ndx = 1 To 20
                    If EDMReady() Then
                        If SendCommand("$P" & map_val, 0) Then
                            System.Threading.Thread.Sleep(5000)
                            If SendCommand("$P?", 11) Then
                                Dim data As String = Me.GetStringResponse
                                If Val(data.Substring(7)) = map_val Then
                                    MyStatus = "Calibration complete"
                                    m_Cal.Changed = True
                                    Return True
                                End If
                            End If
                        End If
                    End If
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(500)

                Next
            Else
                For ndx = 1 To 20

                    If EDMReady() Then
                        If SendCommand("$P", 0) Then
                            System.Threading.Thread.Sleep(4000)
                            MyStatus = "Calibration complete"
                            m_Cal.Changed = True
                            Return True
                        End If
                    End If

                    System.Threading.Thread.Sleep(500)

                Next

            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

        End Try
        MyStatus = "Calibration FAILED!"
        Return False

    End Function

    Public Function ReadFuelLevels() As String
        Dim retlen, ndx, count As Integer
        Dim retstr As String = ""
        Dim resp() As Byte


        If Globals.EDM.IsOpen Then
            ' The reply is 12 bytes before 107820 and 8 bytes after. Firmware after 107852 is
            ' queried ten times, 50 ms apart, and only the last reply is kept.
            retlen = IIf(FullVersion < 107820, 12, 8)
            count = 1
            If FullVersion > 107852 Then
                count = 10
            End If
            Do While count > 0
                SendCommand("$R", retlen)

                resp = GetResponse()
                count -= 1
                System.Threading.Thread.Sleep(50)
            Loop

            If resp.Length > 0 Then
                For ndx = 0 To resp.Length - 1
                    ' The high bit of each byte is cleared before it becomes a character. When the
                    ' port isn't open, the result is empty.
                    retstr &= Chr(resp(ndx) And &H7F)
                Next
            End If
        End If
        Return retstr
    End Function

    Private Sub StatusOutHandler(ByVal msg As String) Handles Port.StatusOut
        DbgOut(msg)
    End Sub

    Private Sub Port_NewPacket(ByVal Pkt() As Byte) Handles Port.NewPacket
        ' Runs when Port delivers a packet and just replaces response, which GetResponse and
        ' GetMode poll.
        response = Pkt
    End Sub
    ' Status messages
    Private Property MyStatus() As String
        Get
            Return m_status
        End Get
        Set(ByVal Value As String)
            ' Every status is raised as StatusChanged; it goes to the debug log only when
            ' ExtendedStatus is off.
            m_status = Value

            If Not EzCfgPrefs.Prefs.ExtendedStatus Then
                DbgOut(Value)
            End If
            RaiseEvent StatusChanged(m_status)
        End Set
    End Property

    ' ProgressBar value - NOT Gauges
    Private Property ProgressBarValue() As Integer
        Get
            Return m_Progress
        End Get
        Set(ByVal Value As Integer)
            ' Capped at 100 with no lower bound; the event fires on every assignment.
            If Value > 100 Then Value = 100
            m_Progress = Value
            RaiseEvent ProgressBarChanged(m_Progress)
        End Set
    End Property


    ' ReadNV handles all retries using the low-level communications in ComPortClass 
    Private Function ReadNV(ByVal ByteCntExpected As Integer) As Byte()
        ' Reads the block twice and returns the first copy only if it has exactly ByteCntExpected
        ' bytes and matches the second. A wrong-length first read, a mismatch, or no reply gives
        ' Nothing.
        Dim resp1() As Byte
        Dim resp2() As Byte

        Port.Read_NVDATA(ByteCntExpected)
        resp1 = GetResponse()

        If resp1 Is Nothing Then
            Return Nothing
        Else
            If resp1.Length = ByteCntExpected Then
                MyStatus = "Verifying EDM data"
                Port.Read_NVDATA(ByteCntExpected)
                resp2 = GetResponse()
                If Compare(resp1, resp2) Then
                    Return resp1
                Else
                    MyStatus = "EDM data read error"
                End If
            End If
        End If
        Return Nothing
    End Function


    Public Function ReadCal() As Byte()
        Try
            ' Reads the whole block twice, at the length last read into NVDATA, and returns only
            ' its leading calibration bytes; that count depends on whether Version is above 105.
            ' New Byte(data_len) has data_len + 1 elements, so the last one stays 0. Returns
            ' Nothing before NVDATA exists, on a mismatch, or on error.
            Dim data_len As Integer = IIf(Globals.EDM.Version > 105, CalData.CAL_106_DATA_SIZE, CalData.CAL_105_DATA_SIZE)
            Dim resp1() As Byte
            Dim resp2() As Byte
            Dim nvsz As Integer = NVDATA.Length

            Dim calbytes() As Byte = New Byte(data_len) {}


            Port.Read_NVDATA(nvsz)
            resp1 = Me.GetResponse()

            If resp1 Is Nothing Then
                Return Nothing
            Else
                If resp1.Length = nvsz Then
                    MyStatus = "Verifying Calibration data"
                    Port.Read_NVDATA(nvsz)
                    resp2 = Me.GetResponse()
                    If Compare(resp1, resp2) Then
                        Array.Copy(resp2, 0, calbytes, 0, data_len)
                        Return calbytes
                    Else
                        MyStatus = "EDM configuration read error"
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ' unlocks protected fields in EEPROM
    Private Function UnlockPrimary() As Boolean

        ' Only firmware above 105 has the lock; older firmware returns True at once. The 4 bytes
        ' returned by $MR go through three XOR passes and are written back with $MW. A reply other
        ' than OK is only logged and True is still returned; only a failed send or an exception
        ' gives False.
        If Version > 105 Then
            Dim psw() As Byte = New Byte(3) {}
            Try
                DbgOut("Unlocking Primary Configuration")
                If Not SendCommand("$MR", 4) Then ' ReadNV password
                    Return False
                End If
                psw = GetResponse()

                psw(0) = psw(0) Xor &H5A
                psw(1) = psw(1) Xor &HA5

                psw(2) = psw(2) Xor &HA5
                psw(3) = psw(3) Xor &H5A

                ' Flip it around
                psw(0) = psw(0) Xor &HFF
                psw(1) = psw(1) Xor &HFF

                psw(2) = psw(2) Xor &HFF
                psw(3) = psw(3) Xor &HFF

                ' Final clean-up
                psw(0) = psw(0) Xor &H5A
                psw(1) = psw(1) Xor &HA5
                psw(2) = psw(2) Xor &HA5
                psw(3) = psw(3) Xor &H5A

                If Not SendCommand("$MW", psw, -1) Then
                    Return False
                End If
                Dim response As String = GetStringResponse()
                ' A reply shorter than two characters makes Substring throw, which gives False.
                If response.Substring(0, 2) = "OK" Then
                    DbgOut("Primary Cfg Unlocked")
                Else
                    DbgOut("Primary Cfg values will not be changed")
                End If
                ProgressBarValue += 5
                Return True
            Catch ex As Exception
            End Try
            Return False
        End If
        DbgOut("Configuration NOT Primary - not locked.")
        Me.ProgressBarValue += 5
        Return True
    End Function

    Public Function IsPrimary(ByVal idx As Integer) As Boolean
        ' Maps a limit index to the primary flag in m_Cfg; for gauges with both high and low
        ' alarms, either flag counts. Indices not listed, such as 9, 10, 22 and 23, are never
        ' primary. m_Cfg must exist.
        Select Case idx
            Case 0
                Return m_Cfg.AMP1_Primary
            Case 1
                Return IIf(m_Cfg.BUS1_Hi_Primary Or m_Cfg.BUS1_Lo_Primary, True, False)
            Case 2
                Return m_Cfg.CDT_Primary
            Case 3
                Return m_Cfg.CHT_Primary
            Case 4
                Return m_Cfg.CLD_Primary
            Case 5
                Return m_Cfg.DIF_Primary
            Case 6
                Return m_Cfg.EGT_Primary
            Case 7
                Return m_Cfg.FFLW_Primary
            Case 8
                Return IIf(m_Cfg.FP_HI_Primary Or m_Cfg.FP_LO_Primary, True, False)
            Case 11
                Return m_Cfg.IAT_Primary
            Case 12
                Return m_Cfg.LVLL_Primary
            Case 13
                Return m_Cfg.LVLR_Primary
            Case 14
                Return m_Cfg.MAP_Primary
            Case 15
                Return m_Cfg.OAT_Primary
            Case 16
                Return IIf(m_Cfg.OILT_Hi_Primary Or m_Cfg.OILT_Lo_Primary, True, False)
            Case 17
                Return IIf(m_Cfg.OILP_Hi_Primary Or m_Cfg.OILP_Lo_Primary, True, False)
            Case 18
                Return m_Cfg.REM_Primary
            Case 19
                Return m_Cfg.RPM_Primary
            Case 20
                Return m_Cfg.TIT1_Primary
            Case 21
                Return m_Cfg.USD_Primary
            Case 24
                Return m_Cfg.REQ_Primary
            Case 25
                Return m_Cfg.RES_Primary
        End Select
        Return False
    End Function

    Private Function CfgIsValid() As String
        Dim errs As String = ""
        Dim idx As Integer
        Dim limit As LimitData

        ' Runs only for piston units outside AutoLoad. Some fields below a threshold are silently
        ' replaced by the gauge's current high alarm point; for example, CHT below 250 takes
        ' GetHighLimit(3). Other fields add a line to the returned text, and an empty string means
        ' valid.
        If Not Me.Cfg.Turbine_EDM And Not AutoLoad Then
            ' Critical limits check
            If m_Cfg.amp_lim = 0 Then m_Cfg.amp_lim = Globals.EDM.GetHighLimit(0)
            If m_Cfg.bat_lo = 0 Then errs &= "Low Battery alarm = 0" & vbCrLf
            If m_Cfg.bat_hi = 0 Then m_Cfg.bat_hi = Globals.EDM.GetHighLimit(1)
            If m_Cfg.hi_cht < 250 Then m_Cfg.hi_cht = Globals.EDM.GetHighLimit(3)
            If m_Cfg.egt_dif < 10 Then errs &= "EGT DIF alarm < 10" & vbCrLf
            If m_Cfg.fp_hi = 0 Then m_Cfg.fp_hi = Globals.EDM.GetHighLimit(8)
            If m_Cfg.hp_c < 20 Then errs &= "HP Constant < 20" & vbCrLf
            ' Endurance must be at least 2 below model 930 and at least 10 from 930 up.
            If Globals.EDM.ModelNumber < 930 Then
                If m_Cfg.low_end < 2 Then errs &= "Endurance alarm < 2" & vbCrLf
            Else
                If m_Cfg.low_end < 10 Then errs &= "Endurance alarm < 10" & vbCrLf
            End If
            If m_Cfg.low_rem < 10 Then errs &= "REM alarm < 10" & vbCrLf
            If m_Cfg.map_lim < 150 Then m_Cfg.map_lim = Globals.EDM.GetHighLimit(14)
            If m_Cfg.oilt_hi < 100 Then m_Cfg.oilt_hi = Globals.EDM.GetHighLimit(16)
            If m_Cfg.oilp_hi < 20 Then m_Cfg.oilp_hi = Globals.EDM.GetHighLimit(17)
            ' rpm_hi takes the top point of the RPM range, and rpm_lim is checked against it
            ' afterwards.
            If m_Cfg.rpm_hi < 2000 Then
                limit = Globals.EDM.Limits(19)
                m_Cfg.rpm_hi = limit(limit.RangeCnt - 1)
            End If
            If m_Cfg.rpm_lim < 2000 Then m_Cfg.rpm_lim = Globals.EDM.GetHighLimit(19)
            If m_Cfg.rpm_lim > m_Cfg.rpm_hi Then errs &= "RPM alarm > RPM maximum value" & vbCrLf
            If m_Cfg.TIT1_Enable And m_Cfg.hi_tit < 500 Then m_Cfg.hi_tit = Globals.EDM.GetHighLimit(20)
            If m_Cfg.hi_cld < 20 Then m_Cfg.hi_cld = Globals.EDM.GetHighLimit(4)
            If m_Cfg.cdt_limit < 200 Then m_Cfg.cdt_limit = Globals.EDM.GetHighLimit(2)

        End If
        Return errs

    End Function

    ' Write the cfg info in the 'data' array to the EDM
    Private Function WriteNV(ByRef data As Byte()) As Boolean
        Dim ndx
        Dim err_msg As String

        Try
            ' The sequence is: wait for readiness (up to 30 polls), check that a primary
            ' configuration names an aircraft type other than EXPERIMENTAL, serialize m_Cfg into
            ' NVDATA, send, read the echo, require an exact match, unlock, and commit with $NW.
            ' SaveAll passes NVDATA as data, so it already holds the bytes just serialized.
            For ndx = 1 To 30
                If EDMReady() Then Exit For
            Next

            If m_Cfg.Turbine_EDM Then
                ' Do not want these units switching dynamically
                If m_Cfg.Ng_constant = 0 Then
                    m_Cfg.Ng_constant = 4200
                End If
            End If
            If Not AutoLoad And m_Cfg.IsPrimary Then ' Need to have configuration info before doing this.
                If m_Cfg.AC_Type.Trim = "" Or m_Cfg.AC_Type = "EXPERIMENTAL" Then
                    MyStatus = "Primary configuration error"
                    Return False
                End If
            End If
            m_Cfg.ToBytes(NVDATA)

            If (EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0 Then
                DbgOut("Data to be sent to EDM:")
                DbgOut("=======================")
                Me.DumpNVData()

            End If

            ' The unit echoes the block; nothing is committed unless the echo matches byte for
            ' byte.
            If Port.Write_NVDATA(data) Then
                MyStatus = "Verifying EDM data write"
                Dim readback() As Byte
                readback = GetResponse()
                If readback Is Nothing Then
                    MyStatus = "EDM not responding to configuration update request"
                    Return False
                End If

                If readback.Length = data.Length Then
                    ' Commit to NVRAM
                    If Compare(data, readback) AndAlso UnlockPrimary() Then
                        DbgOut("Committing changes to NVRAM")
                        Return SendCommand("$NW", 0)
                    End If
                    MyStatus = "EDM data read error"
                Else
                    MyStatus = "EDM data read protocol error"
                End If
            End If

        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return False

    End Function

    Private Function GetStringResponse() As String
        Dim str As String
        Dim resp() As Byte
        Dim ndx

        Try
            ' Each byte becomes one character. With no reply, the loop throws on Nothing, the
            ' error is logged, and Nothing is returned.
            resp = Me.GetResponse()
            For ndx = 0 To resp.Length - 1
                str &= Chr(resp(ndx))
            Next

        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return str

    End Function

    Private Function GetResponse() As Byte()
        Dim start_tm As DateTime
        Dim time_elapsed As TimeSpan

        ' Polls response every 10 ms while pumping UI messages. Seconds is a whole-second count
        ' that must exceed 10, so the wait ends after about 11 s. Whatever is there is returned
        ' and response is cleared, so a later call can't see the same packet.
        start_tm = Now
        Try

            Do While response Is Nothing ' wait for a response from the DLE
                Application.DoEvents()
                System.Threading.Thread.Sleep(10)
                time_elapsed = Now.Subtract(start_tm)
                If time_elapsed.Seconds > 10 Then
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try

        GetResponse = response
        response = Nothing
    End Function

    Private Function GetMode() As String
        Return GetMode(5)
    End Function

    Private Function GetMode(ByVal wait_seconds As Integer) As String
        Dim start_tm As DateTime
        Dim time_elapsed As TimeSpan

        ' Sends $? and waits about one second past wait_seconds for a one-byte reply, returning an
        ' empty string on timeout. It leaves the packet in place, and GetStringResponse takes it
        ' afterwards.
        start_tm = Now  ' for the timeout value
        Try

            SendCommand("$?", 1)
            Do While response Is Nothing ' wait for a response from the DLE
                Application.DoEvents()
                System.Threading.Thread.Sleep(10)
                time_elapsed = Now.Subtract(start_tm)
                If time_elapsed.Seconds > wait_seconds Then
                    GetMode = ""
                    Exit Function
                End If
            Loop
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try

        Return GetStringResponse()

    End Function

    Private Sub GetVersion()
        ' Clears every version field, sends $V, and reads the reply as space-separated key/value
        ' pairs. A reply of VER 107 BLD 852 BETA 0 sets Version 107, Build 852 and Beta 0; unknown
        ' keys, TYP included, are skipped. The loop steps past the last pair and the error is
        ' swallowed, so fields read before it keep their values.
        Try

            Dim tt() As String
            Dim i, x As Integer
            Dim key As String
            m_Version = 0
            m_Build = 0
            m_Beta = 0
            m_DspVer = 0
            m_FFVer = 0

            If Not SendCommand("$V", -1) Then
                MessageBox.Show("Please try operation again.", "Operation timed out", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            m_VersionStr = GetStringResponse()
            DbgOut(m_VersionStr)

            tt = m_VersionStr.Split(New Char() {" "c})
            For i = 0 To tt.Length Step 2
                key = tt(i)
                Select Case key
                    Case "VER"
                        m_Version = tt(i + 1)
                    Case "BLD"
                        m_Build = tt(i + 1)
                    Case "BETA"
                        m_Beta = tt(i + 1)
                    Case "DSP"
                        m_DspVer = tt(i + 1)
                    Case "FFLW"
                        m_FFVer = tt(i + 1)
                    Case "TYP"
                End Select
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Function SendCommand(ByVal cmd As String, ByVal bytes_expected As Integer) As Boolean

        ' Clears response first so that GetResponse can't return a packet from an earlier command.
        response = Nothing
        If Not Port.SendCommand(cmd, bytes_expected, False) Then Return False

        Application.DoEvents()
        Return True


    End Function

    Private Function SendCommand(ByVal cmd As String, ByVal cmd_data() As Byte, ByVal bytes_expected As Integer) As Boolean

        ' Same as the other overload, followed by the raw payload bytes.
        response = Nothing
        If Not Port.SendCommand(cmd, bytes_expected, False) Then Return False

        Port.SendData(cmd_data)
        Application.DoEvents()
        Return True

    End Function

    Private Function ReadHobsData() As Boolean

        Try
            ' Reads timer 0 (EDM), 1 (airframe) and 2 (engine) in that order; offline it returns
            ' False and leaves the fields as they were.
            If Not m_offline Then
                m_EDM_Hobs = Me.ReadHobsData("0"c)
                m_Airframe_Hobs = Me.ReadHobsData("1"c)
                m_Engine_Hobs = Me.ReadHobsData("2"c)
                Return True
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

        End Try

        Return False

    End Function


    Private Function ReadHobsData(ByVal Hobs_selector As Char) As Decimal
        Dim hrsStr As String
        Dim hrs As Decimal = Nothing

        Try
            If Not m_offline Then
                If SendCommand("$HR" & Hobs_selector, -1) Then
                    hrsStr = GetStringResponse()
                    ' The reply is a count of seconds, so 4444200 becomes 4444200 / 3600 = 1234.5
                    ' hours. A failed send leaves 0.
                    hrs = Val(hrsStr.Trim) / 3600
                End If
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return hrs

    End Function


    Private Function WriteHobsData(ByVal hrs As Decimal, ByVal Hobs_selector As Char) As Boolean

        Try
            If Not m_offline Then
                Dim hobsCmd As String = "$HW" & Hobs_selector
                ' Hours become whole seconds, right-aligned in 10 characters; 1234.5 hours for
                ' timer 1 is sent as $HW1, then 4444200 padded on the left to 10 characters, then
                ' a carriage return. Offline it returns False.
                Dim hrsStr As String = Convert.ToInt32(hrs * 3600).ToString.PadLeft(10, " "c)

                hobsCmd = hobsCmd & hrsStr
                System.Threading.Thread.Sleep(25)
                Return SendCommand(hobsCmd & vbCr, 0)
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return Nothing

    End Function

    ' get and set display configuration info
    Private Function GetGaugeCfg() As Boolean
        Dim ndx As Integer
        Dim dspCfg As DisplayCfgData
        Dim dspTbl() As Byte

        ' Loads ranges and display records, then copies alarm values from m_Cfg into the ranges;
        ' the one-argument overloads write them back into m_Cfg. Ranges are read before gauges
        ' because each Gauge is built with its range. Each gauge is stored at its limit index,
        ' given its display position, and recorded in the map for that position.
        DbgOut("Reading gauge configuration")
        DbgOut("-----------------------------------------------")
        Try
            If Not m_offline Then
                Dim error_count As Object = 2
                ' Turbine units have no display table to read: positions map to themselves, and
                ' records are read for all GaugeMax positions.
                If Globals.TurbineMode Then
                    ReDim dspTbl(m_DspTblLen - 1)
                    For ndx = 0 To m_DspTblLen - 1
                        dspTbl(ndx) = ndx ' default gauge mapping
                    Next
                    m_DspTbl = dspTbl
                    If error_count = 0 Then
                        MyStatus = "Error reading display configuration"
                        MyStatus = "Loading default display configuration"
                        LoadDfltDisplay()
                    Else
                        Try
                            For ndx = 0 To GaugeMax - 1
                                ' A failed read returns Nothing, and the Sort call then throws,
                                ' which ends the loop; later slots keep the values LoadDefaults
                                ' gave them.
                                m_Limits(ndx) = ReadLimitData(ndx)
                                ' Sort the rangecheck values
                                m_Limits(ndx).Sort()
                            Next
                        Catch ex As Exception

                        End Try

                        Try
                            For ndx = 0 To GaugeMax - 1
                                dspCfg = ReadDisplayCfgData(ndx)
                                Try
                                    If Not dspCfg Is Nothing Then


                                        m_Gauges(dspCfg.limit_idx) = New Gauge(dspCfg, m_Limits(dspCfg.limit_idx), GetLabel(dspCfg.limit_idx))
                                        ' Set the gauge index here so the gauge can be identified by location
                                        m_Gauges(dspCfg.limit_idx).DisplayIndex = ndx

                                        ' Populate the limit map with default values (none set in EDM)
                                        SetGauge(dspCfg.limit_idx, ndx)

                                        DbgOut(m_Gauges(dspCfg.limit_idx).ToString)
                                        ProgressBarValue = m_Progress + 1
                                    End If
                                Catch ex As Exception
                                    MyStatus = "Invalid gauge(" & ndx & ") data."
                                    MyStatus = "Loading default gauge configuration"
                                    LoadGaugeDefault(ndx)

                                End Try

                            Next
                        Catch ex As Exception
                            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

                            MyStatus = "Error reading display configuration (" & ndx & ")"
                            MyStatus = "Loading default display configuration"
                            LoadDfltDisplay()
                        End Try
                    End If

                    ' Copy limits for Turbine mode: Amp, FLIP, REM, VB, NG
                    Try

                        ' Each call changes the range and then copies it back into m_Cfg; battery
                        ' values go to both index 20 and index 21.
                        Me.SetHighLimit(0, m_Cfg.amp_lim)
                        Me.SetHighLimit(20, m_Cfg.bat_hi)
                        Me.SetHighLimit(21, m_Cfg.bat_hi)
                        Me.SetLowLimit(20, m_Cfg.bat_lo)
                        Me.SetLowLimit(21, m_Cfg.bat_lo)
                        Me.SetLowLimit(4, m_Cfg.fp_lo)
                        Me.SetHighLimit(4, m_Cfg.fp_hi)

                        ' Oil T, presssure and low REM
                        Me.SetHighLimit(13, m_Cfg.oilp_hi)
                        Me.SetLowLimit(13, m_Cfg.oilp_lo)
                        Me.SetHighLimit(12, m_Cfg.oilt_hi)
                        Me.SetLowLimit(12, m_Cfg.oilt_lo)
                        Me.SetLowLimit(15, m_Cfg.low_rem)
                        Me.SetLowLimit(3, m_Cfg.ff_lo)

                        ' Low endurance
                        Me.SetLowLimit(2, m_Cfg.low_end)

                    Catch ex As Exception
                    End Try

                Else ' piston
                    ' Up to two tries to get a table of exactly m_DspTblLen bytes; if both fail,
                    ' the default display is loaded instead.
                    While error_count > 0
                        ' The MaxDspIdx value sent by the EDM works well for the 930
                        ' It also sends back all 0xFF for inactive only when the entire range
                        ' supported by the 900 is sent.

                        ' For the EDM900 and 930, send 40 bytes, 930 returns 32 or 35 (when CHT6 is selected)
                        '                               900 returns 40
                        ' For the EDM930 (vers. 104), up to 24 entries can be used, including the SystemVoltage
                        ' which ends both lists (EDM900 and EDM930).
                        SendCommand("$GR0A" & vbCr, m_DspTblLen)
                        m_DspTbl = GetResponse()
                        If m_DspTbl Is Nothing Then
                            MyStatus = "Error reading display map. Re-reading"


                        Else
                            If m_DspTbl.Length = m_DspTblLen Then Exit While
                        End If
                        error_count = error_count - 1
                    End While
                    ProgressBarValue = m_Progress + 5

                    If error_count = 0 Then
                        MyStatus = "Error reading display configuration"
                        MyStatus = "Loading default display configuration"
                        LoadDfltDisplay()

                    Else

                        Try
                            For ndx = 0 To GaugeMax - 1

                                m_Limits(ndx) = ReadLimitData(ndx)
                                ' Sort the rangecheck values
                                m_Limits(ndx).Sort()

                            Next
                        Catch ex As Exception
                        End Try

                        Try
                            ' Piston units read records only for the 14 display positions, so
                            ' slots 14 and up keep their defaults.
                            For ndx = 0 To 13 ' stop after last display gauge 
                                dspCfg = ReadDisplayCfgData(ndx)
                                Try


                                    If Not dspCfg Is Nothing Then


                                        m_Gauges(dspCfg.limit_idx) = New Gauge(dspCfg, m_Limits(dspCfg.limit_idx), GetLabel(dspCfg.limit_idx))
                                        ' Set the gauge index here so the gauge can be identified by location
                                        m_Gauges(dspCfg.limit_idx).DisplayIndex = ndx

                                        ' Populate the limit map with default values (none set in EDM)
                                        SetGauge(dspCfg.limit_idx, ndx)

                                        DbgOut(m_Gauges(dspCfg.limit_idx).ToString)
                                        ProgressBarValue = m_Progress + 1
                                    End If
                                Catch ex As Exception
                                    MyStatus = "Invalid gauge(" & ndx & ") data."
                                    MyStatus = "Loading default gauge configuration"
                                    ' Falls back to the default gauge that the default map names
                                    ' for this position.
                                    LoadGaugeDefault(Dflt.MappedGauges(ndx))
                                End Try

                                ProgressBarValue = ProgressBarValue + 2
                            Next

                        Catch ex As Exception
                            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

                            MyStatus = "Error reading display configuration (" & ndx & ")"
                            MyStatus = "Loading default display configuration"
                            LoadDfltDisplay()
                        End Try
                    End If

                    Try
                        Dim fuel_scale_multiplier As Integer
                        fuel_scale_multiplier = IIf(FuelUnitsIndex = 0, 10, 1)

                        ' A device value of zero or less is replaced by the range's current point,
                        ' so an unset alarm leaves the range as it was.
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.AMPS_MAP_IDX, Me.GetHighLimitValue(m_Cfg.amp_lim, Globals.MFD_MAP_IDX.AMPS_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.BAT_MAP_IDX, Me.GetHighLimitValue(m_Cfg.bat_hi, Globals.MFD_MAP_IDX.BAT_MAP_IDX))
                        Me.SetLowLimit(Globals.MFD_MAP_IDX.BAT_MAP_IDX, Me.GetLowLimitValue(m_Cfg.bat_lo, Globals.MFD_MAP_IDX.BAT_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.CHT_MAP_IDX, Me.GetHighLimitValue(m_Cfg.hi_cht, Globals.MFD_MAP_IDX.CHT_MAP_IDX))
                        Me.SetHighLimit(5, Me.GetHighLimitValue(m_Cfg.egt_dif, Globals.MFD_MAP_IDX.DIF_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.TIT_MAP_IDX, Me.GetHighLimitValue(m_Cfg.hi_tit, Globals.MFD_MAP_IDX.TIT_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.CLD_MAP_IDX, Me.GetHighLimitValue(m_Cfg.hi_cld, Globals.MFD_MAP_IDX.CLD_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.MAP_MAP_IDX, Me.GetHighLimitValue(m_Cfg.map_lim, Globals.MFD_MAP_IDX.MAP_MAP_IDX))
                        ' MAP gets a low alarm only when that gauge requires one.
                        If Globals.LowLimitRequired(24) Then
                            Me.SetLowLimit(Globals.MFD_MAP_IDX.MAP_MAP_IDX, Me.GetLowLimitValue(m_Cfg.map_low_lim, Globals.MFD_MAP_IDX.MAP_MAP_IDX))
                        End If
                        Me.SetLowLimit(Globals.MFD_MAP_IDX.FUELP_MAP_IDX, Me.GetLowLimitValue(m_Cfg.fp_lo, Globals.MFD_MAP_IDX.FUELP_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.FUELP_MAP_IDX, Me.GetHighLimitValue(m_Cfg.fp_hi, Globals.MFD_MAP_IDX.FUELP_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.RPM_MAP_IDX, Me.GetHighLimitValue(m_Cfg.rpm_lim, Globals.MFD_MAP_IDX.RPM_MAP_IDX))
                        ' Set limits for OILP and OILT (230 and 226)
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.OILP_MAP_IDX, Me.GetHighLimitValue(m_Cfg.oilp_hi, Globals.MFD_MAP_IDX.OILP_MAP_IDX))
                        Me.SetLowLimit(Globals.MFD_MAP_IDX.OILP_MAP_IDX, Me.GetLowLimitValue(m_Cfg.oilp_lo, Globals.MFD_MAP_IDX.OILP_MAP_IDX))
                        Me.SetHighLimit(Globals.MFD_MAP_IDX.OIL_MAP_IDX, Me.GetHighLimitValue(m_Cfg.oilt_hi, Globals.MFD_MAP_IDX.OIL_MAP_IDX))
                        Me.SetLowLimit(Globals.MFD_MAP_IDX.OIL_MAP_IDX, Me.GetLowLimitValue(m_Cfg.oilt_lo, Globals.MFD_MAP_IDX.OIL_MAP_IDX))

                        Me.SetLowLimit(Globals.MFD_MAP_IDX.REM_MAP_IDX, Me.GetLowLimitValue(m_Cfg.low_rem, Globals.MFD_MAP_IDX.REM_MAP_IDX))
                        Me.SetLowLimit(Globals.MFD_MAP_IDX.FF_MAP_IDX, Me.GetLowLimitValue(m_Cfg.ff_lo, Globals.MFD_MAP_IDX.FF_MAP_IDX))

                        ' FLIPH (Idx = 7) not on 930

                        Me.SetLowLimit(22, Me.GetLowLimitValue(m_Cfg.low_end, Globals.MFD_MAP_IDX.END_MAP_IDX))
                        ' Firmware after 107775 has tank low alarms. Both tank gauges get a low
                        ' point set to the left tank alarm, inserted by AddLowLimit when a range
                        ' has only two points.
                        If Globals.EDM.FullVersion > 107775 Then
                            Dim low_lvl_limit As Integer
                            low_lvl_limit = Me.GetLowLimitValue(m_Cfg.LowLVLLAlarm, Globals.MFD_MAP_IDX.LTL_MAP_IDX)
                            Me.AddLowLimit(Globals.MFD_MAP_IDX.LTL_MAP_IDX, low_lvl_limit)
                            Me.AddLowLimit(Globals.MFD_MAP_IDX.RTL_MAP_IDX, low_lvl_limit)
                            Me.SetLowLimit(Globals.MFD_MAP_IDX.LTL_MAP_IDX, low_lvl_limit)
                            Me.SetLowLimit(Globals.MFD_MAP_IDX.RTL_MAP_IDX, low_lvl_limit)
                        End If
                    Catch ex As Exception

                    End Try
                End If
                ProgressBarValue = m_Progress + 5
                Return True
            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return False


    End Function

    ' In version 104, low fuel limits were established.  LowLVLLAlarm, LowLVLRAlarm, and FuelScaleOnLowLimit
    ' are set using these values.  FuelScaleOnLowLimit is not visible (not in the UI) to the user.
    ' The limits are REQ, RES, LTL and RTL (fuel gauges)
    Private Sub AddLowLimit(ByVal idx As Globals.MFD_MAP_IDX, ByVal value As Integer)

        ' Turns a two-point range into three by inserting value as the new point 1 and moving the
        ' old top up: {0, 60} with 5 becomes {0, 5, 60}. The colors shift the same way, so the new
        ' lowest band gets color &HC3. Ranges with any other point count are left alone.
        Dim limit As LimitData = Limits(idx)
        Dim g As Gauge = Gauges(idx)

        If limit.RangeCnt = 2 Then
            limit.RangeCnt = 3
            limit(2) = limit(1)
            limit(1) = value

            g.DispCfg.colors(1) = g.DispCfg.colors(0)
            g.DispCfg.colors(0) = &HC3 ' GaugeCfgLibNET.BaseGauge.LightRed
            m_LowLimitAdded = True
        End If
    End Sub

    Private Function GetHighLimitValue(ByVal value As Short, ByVal idx As Globals.MFD_MAP_IDX) As Object
        ' Positive device values win; zero or less falls back to the current alarm point.
        Return IIf(value > 0, value, GetHighLimit(idx))
    End Function

    Private Function GetLowLimitValue(ByVal value As Short, ByVal idx As Globals.MFD_MAP_IDX) As Object
        ' Same rule as GetHighLimitValue, using the low alarm point.
        Return IIf(value > 0, value, GetLowLimit(idx))
    End Function

    Private Function Compare(ByRef data1() As Byte, ByRef data2() As Byte) As Boolean
        Dim ndx As Integer

        Try
            ' True only for equal lengths and equal bytes. Nothing for either array throws, is
            ' caught, and returns Nothing, which is False; different lengths also give False.
            If data1.Length = data2.Length Then
                For ndx = 0 To data2.Length - 1
                    If data1(ndx) <> data2(ndx) Then
                        If EzCfgPrefs.Prefs.DebugLevel > 0 Then DbgOut("Compare error at " & ndx)
                        Return False
                    End If
                Next
                Return True

            End If
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)

        End Try
        Return Nothing

    End Function


    ' These functions deal with info at the limit array (supports gauge ranges and alarms)
    Private Function ReadLabelData(ByVal index As Integer) As String
        Dim resp As String
        Dim tries As Integer = 3


        Try
            ' Labels exist from firmware 106; older firmware returns an empty string. The index
            ' becomes a letter in the $GR5 request, 0 as A and 3 as D, for an 8-byte label. After
            ' three tries the result is ???.
            If Version < 106 Then
                Return ""
            End If
            Do While tries > 0
                If SendCommand("$GR5" & Chr(index + Asc("A")) & vbCr, 8) Then
                    resp = GetStringResponse()

                    ' Return the label
                    If resp IsNot Nothing Then
                        Return resp
                    End If

                End If
                tries -= 1
            Loop
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return "???"

    End Function

    Private Function ReadLimitData(ByVal index As Integer) As LimitData
        Dim resp() As Byte
        Dim tries As Integer = 3

        Try

            While tries > 0
                ' Slots 0 to 13 are bank 1 and slots 14 to 27 are bank 2, each lettered from A, so
                ' slot 16 is $GR2C. Only a 13-byte reply is accepted; after three tries the result
                ' is Nothing.
                If index < 14 Then
                    SendCommand("$GR1" & Chr(index + Asc("A")) & vbCr, 13)
                Else
                    SendCommand("$GR2" & Chr(index - 14 + Asc("A")) & vbCr, 13)
                End If
                resp = GetResponse()
                If resp IsNot Nothing Then
                    If resp.Length = 13 Then
                        Return New LimitData(resp)
                    End If
                End If
                tries = tries - 1
            End While

        Catch ex As Exception
            DbgOut("Error reading limit(" & index.ToString & ") data. " & ex.ToString)
        End Try
        Return Nothing
    End Function

    Private Function ReadDisplayCfgData(ByVal index As Integer) As DisplayCfgData
        Dim resp() As Byte
        Dim tries As Integer = 3

        Try
            While tries > 0
                ' Banks 3 and 6 split the slots the same way ranges do, with a 17-byte reply.
                If index < 14 Then
                    SendCommand("$GR3" & Chr(index + Asc("A")) & vbCr, 17)
                Else
                    SendCommand("$GR6" & Chr(index - 14 + Asc("A")) & vbCr, 17)
                End If

                resp = GetResponse()
                If resp IsNot Nothing Then
                    If resp.Length = 17 Then
                        Dim cfg As DisplayCfgData = New DisplayCfgData(resp)

                        ' A record whose first color is 0 is replaced by the default gauge for
                        ' this index, which also resets m_Gauges and m_Limits at that index.
                        If cfg.colors(0) = 0 Then ' bad data, use defaults
                            LoadGaugeDefault(index)
                            Return m_Gauges(index).DispCfg
                        Else
                            Return cfg
                        End If
                    End If
                End If
                tries = tries - 1
            End While

        Catch ex As Exception
            DbgOut("Error reading gauge(" & index.ToString & ") data. " & ex.ToString)
        End Try
        Return Nothing
    End Function

    ' Save the gauges attributes from the LimitData object to the EDM
    Private Function SaveLabelData(ByVal index As Integer, ByVal label As String) As Boolean
        Dim resp() As Byte
        Dim tries As Integer = 3
        Dim sendndx As Integer
        Dim cbuf() As Byte

        Try
            sendndx = index
            ReDim cbuf(7)

            ' Firmware before 106, or a label of Nothing, counts as saved. Labels are 8 bytes:
            ' shorter ones are padded with spaces, so RPM gets five trailing spaces, and longer
            ' ones are cut to their first 8 characters.
            If label Is Nothing Or Version < 106 Then Return True

            ' Blank labels below index 22 get the standard name before padding.
            If label.Trim.Length = 0 And index < 22 Then
                ' Lost one of the five default labels??? (This could cause failure to start with AutoMAP when named primary fields are available
                label = Globals.GetLabel(index)
                DbgOut("Bad label @ index " & index.ToString & ". Replacing with " & label)

            End If
            label = label.PadRight(8)
            For sendndx = 0 To 7
                cbuf(sendndx) = Asc(label.Substring(sendndx, 1))
            Next

            While tries > 0
                Dim cmd_str As String


                ' Each try writes $GW5 plus the letter, sends the 8 bytes, reads them back with
                ' $GR5, and compares.
                cmd_str = "$GW5" & Chr(index + Asc("A")) & vbCr
                SendCommand(cmd_str, 0)
                System.Threading.Thread.Sleep(10)
                Port.SendData(cbuf, 10)

                SendCommand("$GR5" & Chr(index + Asc("A")), 8)
                resp = GetResponse()
                If Compare(resp, cbuf) Then
                    DbgOut("Saved label: " & label)
                    Return True
                End If
                tries = tries - 1
            End While
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return Nothing

    End Function

    ' Save the gauges attributes from the LimitData object to the EDM
    Private Function SaveLimitData(ByVal index As Integer) As Boolean
        Dim resp() As Byte
        Dim tries As Integer = 3
        Dim sendndx As Integer
        Dim optndx As String
        Dim cbuf() As Byte

        Try
            sendndx = index
            optndx = "1"
            If index > 13 Then
                optndx = "2"
                sendndx = index - 14
            End If
            ' Sorted first so the bytes go out low to high. Writes and reads back through the same
            ' bank and letter as ReadLimitData, up to three tries. The reply to the write is
            ' discarded when the read command clears response.
            m_Limits(index).Sort()
            cbuf = m_Limits(index).ToBytes


            While tries > 0
                Dim cmd_str As String


                cmd_str = "$GW" & optndx & Chr(sendndx + Asc("A")) & vbCr
                SendCommand(cmd_str, 13)
                System.Threading.Thread.Sleep(20)
                Port.SendData(cbuf, 25)

                SendCommand("$GR" & optndx & Chr(sendndx + Asc("A")) & vbCr, 13)

                resp = GetResponse()
                If Compare(resp, cbuf) Then
                    Return True
                End If
                tries = tries - 1
            End While
        Catch ex As Exception
            If (EzCfgPrefs.Prefs.DebugLevel And -1) <> 0 Then DbgOut(ex.ToString)
        End Try
        Return Nothing


    End Function

    ' Save the gauges attributes from the DisplayCfgData object to the EDM
    Private Function SaveDisplayCfgData(ByVal index As Integer) As Boolean
        Dim resp() As Byte
        Dim tries As Integer = 3
        Dim cbuf() As Byte
        Dim d As DisplayCfgData

        Try
            ' index is a display position, and the gauge written is the one the map points to;
            ' positions 14 and up use bank 6. The record is read back and compared, up to three
            ' tries, and failure sets a status and returns False.
            cbuf = m_Gauges(m_GaugeMap(index)).DispCfg.ToBytes
            d = m_Gauges(m_GaugeMap(index)).DispCfg
            If Not AutoLoad Then
                StatusOut("Saving " & Gauges(m_GaugeMap(index)).Label & " gauge")
            End If
            DbgOut(Gauges(m_GaugeMap(index)).ToString)

            While tries > 0
                If index > 13 Then
                    SendCommand("$GW6" & Chr(index - 14 + Asc("A")) & vbCr, 0)
                    System.Threading.Thread.Sleep(40)
                    Port.SendData(cbuf, 25)

                    SendCommand("$GR6" & Chr(index - 14 + Asc("A")) & vbCr, 17)
                Else
                    SendCommand("$GW3" & Chr(index + Asc("A")) & vbCr, 0)
                    System.Threading.Thread.Sleep(40)
                    Port.SendData(cbuf, 25)

                    SendCommand("$GR3" & Chr(index + Asc("A")) & vbCr, 17)
                End If

                resp = GetResponse()
                If Compare(resp, cbuf) Then
                    Return True
                End If
                tries = tries - 1
            End While
        Catch ex As Exception
            DbgOut("Error saving gauge info: " & ex.ToString)

        End Try
        MyStatus = "Error saving gauge data(" & index & ")"
        Return False

    End Function
    Private Function FindIndex(ByRef data() As Byte, ByVal map_idx As Byte) As Boolean
        Dim ndx As Integer

        ' Searches only the first m_GaugeCnt entries, the display positions.
        For ndx = 0 To m_GaugeCnt - 1
            If data(ndx) = map_idx Then
                Return True
            End If
        Next
        Return False

    End Function
    Private Function Save900GaugeLayout()

        ' Builds the display table and writes it with $GW0A, checking it with $GR0A up to three
        ' times. Turbine units get 0, 1, 2 and so on. Piston units get each position's map index
        ' at positions 0 to 13, and the remaining positions get the smallest values not used among
        ' the display positions, in increasing order.
        Try
            Dim lim As Byte
            Dim error_ctr As Integer
            Dim ndx As Integer
            Dim temp() As Byte
            Dim dsp_used() As Boolean
            Dim resp() As Byte
            Dim g As Gauge
            Dim idx As Object
            ReDim temp(m_DspTblLen - 1)
            ReDim dsp_used(m_DspTblLen - 1)
            error_ctr = 3
            lim = 0
            For ndx = 0 To m_DspTblLen - 1
                dsp_used(ndx) = False
                temp(ndx) = &H80
            Next

            If m_Cfg.Turbine_EDM Then
                For ndx = 0 To m_DspTblLen - 1 ' update to vers 105 and above
                    temp(ndx) = ndx
                Next
            Else
                StatusOut("Saving EDM900 layout")
                For ndx = 0 To 13
                    Try
                        g = Gauges(m_GaugeMap(ndx))

                        idx = Globals.GetMapIdx(g.DataIndex)
                        ' A map index that is already used, or any error, stops the loop, or fails
                        ' outright in AutoLoad; filling then starts at the position reached.
                        If dsp_used(idx) Then
                            ' This gauge has already been added - error condition

                            If AutoLoad Then
                                MessageBox.Show("Failed to create key - bad DSPTBL.  Same gauge in more than one position?", "Key Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return False
                            Else
                                Exit For
                            End If
                        End If
                        Try
                            StatusOut("Add data index (" & idx & "), " & Gauges(m_GaugeMap(ndx)).Label & ", at position " & ndx)
                        Catch ex As Exception

                        End Try
                        temp(ndx) = idx
                        dsp_used(idx) = True
                    Catch ex As Exception
                        If AutoLoad Then
                            MessageBox.Show("Failed to create key - bad DSPTBL.  Same gauge in more than one position?", "Key Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        Else
                            Exit For
                        End If
                    End Try

                Next
                ' Example: positions 0 to 13 holding 0 to 12 and 20 give position 14 the value 13,
                ' position 15 the value 14, and so on, with 20 skipped. lim only grows, so values
                ' placed after position 13 never repeat even though FindIndex doesn't search them.
                For ndx = ndx To m_DspTblLen - 1
                    Do While FindIndex(temp, lim)
                        lim = lim + 1
                    Loop
                    temp(ndx) = lim
                    Try
                        StatusOut("Add data index (" & lim & ") at position " & ndx)

                    Catch ex As Exception

                    End Try
                    lim = lim + 1
                Next
            End If

            While error_ctr > 0
                SendCommand("$GW0A" & vbCr, 0)
                System.Threading.Thread.Sleep(40)
                Port.SendData(temp, 25)
                SendCommand("$GR0A" & vbCr, m_DspTblLen)
                resp = GetResponse()
                If resp IsNot Nothing Then
                    If Compare(temp, resp) Then
                        Return True
                    End If
                End If
                error_ctr -= 1
            End While
        Catch ex As Exception
            DbgOut("Error saving gauge mapping info: " & ex.ToString)
        End Try

        Return False

    End Function

    ' write out new display configuration info
    Private Function SaveGaugeCfg() As Boolean
        Dim ndx As Integer
        Dim dspCfg() As Byte
        Dim cbuf1() As Byte
        Dim cbuf2() As Byte
        Dim limit As LimitData
        Dim err As Boolean
        Dim idx As Short

        Try
            ProgressBarValue = 0
            ' Runs only when DisplayChanged is set; otherwise it returns True with nothing sent.
            ' The order is: check every range, write the display table, then all labels, all
            ' ranges, the display records for the shown positions, and finally unlock and send
            ' $GW4A. Any failed label, range or record write stops with False.
            If DisplayChanged Then

                MyStatus = "Writing display configuration"
                For ndx = 0 To GaugeMax - 1
                    err = False
                    Try
                        limit = m_Limits(ndx)
                        ' Data must be stored low to high
                        m_Limits(ndx).Sort()

                        ' A range needs 2 to 6 points, ascending, with the lowest below the
                        ' highest; {0, 0} fails because 0 > 0 - 1.
                        If limit.RangeCnt < 2 Or limit.RangeCnt > 6 Then err = True

                        ' Ranges must be monotonic
                        For idx = 1 To limit.RangeCnt - 1
                            If limit(idx) < limit(idx - 1) Then err = True
                        Next
                        ' Minimum < Maximum
                        If limit(0) > limit(limit.RangeCnt - 1) - 1 Then err = True

                    Catch ex As Exception
                        err = True

                    End Try
                    ' An invalid entry is replaced by the default range and gauge for that slot.
                    If err Then
                        Try
                            m_Limits(ndx) = Dflt.Limits(ndx)
                            m_Gauges(ndx) = Dflt(ndx)
                        Catch ex As Exception

                        End Try
                    End If
                Next
                Try
                    ' Exceptions from the layout write are logged and the save carries on; a False
                    ' result stops it.
                    If Save900GaugeLayout() = False Then
                        Return False
                    End If
                Catch ex As Exception
                    DbgOut("Error saving gauge mapping info: " & ex.ToString)
                End Try

                ProgressBarValue = 10
                For ndx = 0 To GaugeMax - 1
                    Try

                        ' Name
                        If Not SaveLabelData(ndx, GetLabel(ndx)) Then
                            MyStatus = "Error saving gauge label data(" & ndx & ")"
                            DbgOut("Error saving gauge label data(" & ndx & ")")
                            Return False
                        End If

                    Catch ex As Exception
                        DbgOut("Error saving limit info(" & ndx.ToString & ") - " & ex.ToString)
                    End Try

                Next
                ProgressBarValue = ProgressBarValue + 9

                For ndx = 0 To GaugeMax - 1
                    Try
                        limit = m_Limits(ndx)
                        StatusOut("Saving " & GetLabel(ndx) & " " & limit.ToString())

                        If Not SaveLimitData(ndx) Then
                            MyStatus = "Error saving limit data(" & ndx & ")"
                            DbgOut("Error saving limit data(" & ndx & ")")
                            Return False
                        End If
                        ProgressBarValue = ProgressBarValue + 1

                    Catch ex As Exception
                        DbgOut("Error saving limit info(" & ndx.ToString & ") - " & ex.ToString)
                    End Try

                Next

                DbgOut("=======================" & vbCr & "Gauge Configuration" & vbCr & "=======================")
                For ndx = 0 To m_GaugeCnt - 1
                    Try

                        ' Display configuration info
                        If Not SaveDisplayCfgData(ndx) Then
                            Return False
                        End If
                        System.Threading.Thread.Sleep(40)
                        ProgressBarValue = ProgressBarValue + 1

                    Catch ex As Exception
                        DbgOut("Error saving gauge info(" & ndx.ToString & ") - " & ex.ToString)
                    End Try
                    ProgressBarValue = ProgressBarValue + 1
                Next
                System.Threading.Thread.Sleep(100)

                ' The unlock result isn't checked before $GW4A is sent.
                UnlockPrimary()
                SendCommand("$GW4A" & vbCr, 0)

                MyStatus = "Display configuration saved."
                ProgressBarValue = ProgressBarValue + 1

                ' give the EDM some time to reset and reboot
                System.Threading.Thread.Sleep(1000)
                ' give the EDM some time to reset and reboot
                For ndx = 1 To 30
                    If EDMReady() Then Exit For
                Next

            End If
            Return True

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub m_Cfg_CfgChanged(ByVal changed As Boolean) Handles m_Cfg.CfgChanged
        ' Forwards change notices from the configuration object; they are ignored while data is
        ' being read and when the flag already holds that value.
        If Globals.EDM.ReadingEDM = True Then Return
        If CfgDataChanged = changed Then Return
        CfgDataChanged = changed
        If (EzCfgPrefs.Prefs.DebugLevel And 1024) <> 0 Then DbgOut("Cfg changed in Cfg class")
    End Sub

    Public Function CDT_is_CRB() As Boolean
        Try
            ' Before 107858 there is no CRB flag, so CDT enabled with IAT disabled is taken as
            ' CRB; later firmware reads CRB_Enable. Errors give False.
            If Globals.EDM.FullVersion < 107858 Then ' EDM107.858 introduced new CRB config bit
                ' Assume that for CDT_Enabled = TIT1_Enable, this EDM is using CRB and not CDT
                If Globals.EDM.Cfg.CDT_Enable And Not Globals.EDM.Cfg.IAT_Enable Then
                    Return True
                End If
                ' This logic works except for the very first time when switching TIT1_Enable false->true
                ' This logic move is where the low_end limit is displayed correctly to CRB.
            Else
                If Globals.EDM.Cfg.CRB_Enable Then Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function
End Class
