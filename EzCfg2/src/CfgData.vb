''' <summary>
''' Holds one instrument configuration image. The byte-array constructor picks the header offset and
''' EDM_Version from the array length. It then decodes words and bytes at CfgArgs offsets into the
''' bit words, fuel-level tables and limit properties, scaling most limits up; ToBytes divides by
''' the same scales and writes everything back. Boolean properties set single bits of the bit words,
''' and most setters raise CfgChanged only on a real change. CFG_DATA_OFFSET is shared by all
''' instances, so ToBytes uses the offset chosen by the latest byte-array construction.
''' LoadOfflineData merges another instance field by field, skipping sentinel and empty entries.
''' </summary>
<Serializable()> Public Class CfgData
    ''' <summary>
    ''' Only bit &amp;H400 is tested here: when it is set, the byte-array constructor and ToBytes
    ''' dump cfg0 to cfg7 and LCD_Cfg in hex through DumpCfgBits.
    ''' </summary>
    Public DebugLevel As Integer = 0
    ''' <summary>
    ''' Five calibration points per tank, each a 4-byte val/rdg pair. The byte-array constructor
    ''' reads them from CfgArgs.lvl_lft onward and ToBytes writes them back in place. Both
    ''' constructors fill every slot, so ToString and ToBytes can call each entry.
    ''' </summary>
    Public lvl_lft(4) As f_lvl_struct
    ''' <summary>
    ''' Same layout as lvl_lft, read from CfgArgs.lvl_rht, which starts exactly 20 bytes (five
    ''' 4-byte entries) after lvl_lft.
    ''' </summary>
    Public lvl_rht(4) As f_lvl_struct
    ''' <summary>
    ''' Neither constructor fills these slots, so they stay Nothing unless LoadOfflineData copies
    ''' entries from another instance; neither ToBytes nor ToString reads them.
    ''' </summary>
    Public lvl_mid(4) As f_lvl_struct
    ''' <summary>
    ''' Set from the data length rather than from the version argument: 105, 106 or 107 for the
    ''' three accepted sizes, and 0 after the parameterless constructor. The ff_lo and ff_hi setters
    ''' and the extended section of ToString test it.
    ''' </summary>
    Public EDM_Version As Integer = 0
    Public EzCfg_Build As Integer = 0
    ''' <summary>
    ''' Raw 16-bit configuration words. They arrive from GetValue as Short and widen with sign
    ''' extension, so a word with its top bit set is held as a negative Integer, for example a Short
    ''' of -2048 (bits F800). Bit tests with positive masks still work, and PutValue writes back
    ''' only the low 16 bits, so the bit pattern survives a round trip.
    ''' </summary>
    Public cfg0 As Integer
    Public cfg1 As Integer
    Public cfg2 As Integer
    Public cfg3 As Integer
    ''' <summary>
    ''' cfg4 to cfg7 are read and written only when the data is longer than the V105 image; for V105
    ''' data they keep 0 after construction.
    ''' </summary>
    Public cfg4 As Integer
    Public cfg5 As Integer
    Public cfg6 As Integer
    Public cfg7 As Integer
    ''' <summary>
    ''' Display option word, read at CfgArgs.LCD_Cfg for data longer than the V105 image, then
    ''' forced to 0 by the constructor whenever Globals.AutoLoad is set.
    ''' </summary>
    Public LCD_Cfg As Integer
    ' Data stream offsets
    <Serializable()> Class f_lvl_struct
        ''' <summary>
        ''' One point of a tank calibration table: val is stored at the entry's offset and rdg two
        ''' bytes later, each as a 16-bit word. GetTankSize only counts entries whose rdg is above
        ''' zero.
        ''' </summary>
        Public rdg As Short
        Public val As Short
        ''' <summary>
        ''' Leaves rdg and val at 0, so GetTankSize ignores such an entry until real data is loaded
        ''' or copied in.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Offsets are relative to CFG_DATA_OFFSET because GetValue adds it; with entries 4 bytes
        ''' apart the caller passes the table base plus i * 4.
        ''' </summary>
        Public Sub New(ByRef data() As Byte, ByVal Offset As Integer)
            val = CfgData.GetValue(data, Offset)
            rdg = CfgData.GetValue(data, Offset + 2)
            ' A negative reading is replaced by 1, so a word that reads as -5 becomes 1 and the
            ' entry still counts as calibrated in GetTankSize.
            If rdg < 0 Then rdg = 1
        End Sub
        ''' <summary>
        ''' Writes val at offset and rdg at offset + 2 through PutValue, using the same relative
        ''' offsets as the reading constructor. PutValue does not change its value argument, so
        ''' copying tmp back into the fields leaves them as they were.
        ''' </summary>
        Public Sub UpdateValue(ByRef data() As Byte, ByVal offset As Integer)
            Dim tmp As Integer = val
            CfgData.PutValue(tmp, data, offset)
            val = CType(tmp, Short)
            ' The same negative-reading rule as the constructor is applied before writing, so a
            ' negative rdg goes out to the bytes as 1 and the field is left at 1.
            If rdg < 0 Then rdg = 1
            tmp = rdg
            CfgData.PutValue(tmp, data, offset + 2)
            rdg = CType(tmp, Short)
        End Sub
        ''' <summary>
        ''' Produces "rdg: &lt;rdg&gt;&lt;Tab&gt; value: &lt;val&gt;", for example "rdg:
        ''' 250&lt;Tab&gt; value: 20"; the class ToString uses this form for every lvl_lft and
        ''' lvl_rht entry.
        ''' </summary>
        Public Function ToString() As String
            Dim res As String
            res = "rdg: " & rdg.ToString & ControlChars.Tab & " value: " & val.ToString
            Return res
        End Function
        Public Function ToString(ByVal readings_factor As Double, _
                                    ByVal value_factor As Double) As String
            Dim res As String
            ' Both divisions are floating point, so rdg 250 with readings_factor 10 prints 25, and
            ' val 15 with value_factor 2 prints 7.5 in the current culture's format. A factor of 0
            ' produces an infinity or NaN text rather than an exception.
            res = "rdg: " & (rdg / readings_factor).ToString & ControlChars.Tab & " value: " & (val / value_factor).ToString
            Return res
        End Function
    End Class
    ''' <summary>
    ''' Byte offsets into the configuration area, measured from CFG_DATA_OFFSET rather than from the
    ''' start of the array. Most entries are one 16-bit word and so lie two bytes apart. Names
    ''' containing "_n_" hold two single bytes, the first at the offset and the second at offset +
    ''' 1.
    ''' </summary>
    Public Enum CfgArgs As Integer
        cfg0 = &H0
        cfg1 = &H2
        cfg2 = &H4
        cfg3 = &H6
        amp_lim = &H8
        aux_tank = &HA
        ''' <summary>
        ''' bat_lo is the byte at 0x0C and bat_hi the byte at 0x0D, each stored in counts of 5.
        ''' </summary>
        bat_lo_n_hi = &HC
        carbfilt = &HE
        cht_n_dif = &H10
        fp_lo_n_hi = &H12
        fuelp_rdg = &H14
        gpscode = &H16
        hp_c = &H18
        kf1 = &H1A
        amps1_rdg = &H1C
        low_end = &H1E
        low_rem = &H20
        ''' <summary>
        ''' Five 4-byte entries: 0x22 + 5 * 4 = 0x36, where lvl_rht begins, and 0x36 + 20 = 0x4A,
        ''' where main_tank begins.
        ''' </summary>
        lvl_lft = &H22
        lvl_rht = &H36
        main_tank = &H4A
        map_lim = &H4C
        map_rdg = &H4E
        map_val = &H50
        ''' <summary>
        ''' Eight characters at 0x52 through 0x59, which is why oat_adj follows at 0x5A.
        ''' </summary>
        tail_no = &H52
        oat_adj = &H5A
        oil_lo_n_hi = &H5C
        oilp_lo_n_hi = &H5E
        oilp_rdg = &H60
        amps2_rdg = &H62
        orig_tit = &H64
        p5v_rdg = &H66
        eng_constant = &H68
        rectime = &H6A
        rpm_hi = &H6C
        rpm_hobs = &H6E
        rpm_lim = &H70
        scanrate = &H72
        hpwr_val = &H74
        tit_n_cld = &H76
        typ_n_pts = &H78
        units_idx = &H7A
        kf2 = &H7C

        ''' <summary>
        ''' 0x82 is 130, the literal offset the constructor and ToBytes use for AsBuiltOptions.
        ''' </summary>
        CfgOptions = &H82

        ' EDM Version 105 or later data points
        cfg4 = &H92
        ''' <summary>
        ''' cfg4 to cfg7 sit at 0x92, 0x94, 0x96 and 0x98, which are the literal offsets 146, 148,
        ''' 150 and 152 used by the constructor and ToBytes.
        ''' </summary>
        cfg5 = &H94
        cfg6 = &H96
        cfg7 = &H98
        ''' <summary>
        ''' Twenty characters at 0x9A through 0xAD, so fuel_cfg_n_bal follows at 0xAE; ToBytes
        ''' writes the same span with the literals 154 and 20.
        ''' </summary>
        aircraft_type = &H9A
        ''' <summary>
        ''' ToBytes writes this pair and the words that follow with the decimal literals 174 to 188,
        ''' which equal these hex offsets.
        ''' </summary>
        fuel_cfg_n_bal = &HAE
        ff_lo_n_hi = &HB0
        amps_shunt = &HB2
        trq_lim = &HB4
        Ng_constant = &HB6
        Ng_lim = &HB8
        n2_lim = &HBA
        itt_lim_data = &HBC
        ' EDM Version 106 ends here

        ' EDM Version 107 data points
        ' Cfg3:2048 (Trip_Fuel_Mode) indicates these as TIME values and not FUEL values
        cdt_lim = &HD0
        map_low_lim = &HD2
        Ng_low_lim = &HD4
        np_tach_val = &HD6
        np_100_pct_val = &HD8
        flvl_lim_lr = &HDA
        LCD_Cfg = &HDC
        ''' <summary>
        ''' A single byte at an odd offset, read with GetByte and written with PutByte.
        ''' </summary>
        FUEL_CAL = &HDF
        ' EDM Version 107 ends here

        ' Get maximum index from above
        END_V107 = &HE4
        ''' <summary>
        ''' END_V107 and MAX_IDX equal 0xE4 (228), which also defines CFG_DATA_SIZE and
        ''' V107_CFG_DATA_SIZE below.
        ''' </summary>
        MAX_IDX = END_V107

        ' Valid data lengths (not including header)
        V101_SIZE = &H7C
        ''' <summary>
        ''' Lengths of the configuration area for each layout, counted from CFG_DATA_OFFSET;
        ''' V107_SIZE is END_V107 itself.
        ''' </summary>
        V105_SIZE = &H92
        V106_SIZE = &HAA
        V107_SIZE = END_V107
    End Enum

    ' CHT/EGT Config flags
    Public Enum Cfg0Bits As Integer
        ''' <summary>
        ''' Each member is one bit of cfg0; CHT_Enabled and EGT_Enabled map cylinder numbers onto
        ''' these bits.
        ''' </summary>
        CHT5_Enable = &H8000
        CHT4_Enable = &H4000
        CHT3_Enable = &H2000
        CHT2_Enable = &H1000
        CHT1_Enable = &H800
        EGT9_Enable = &H400
        EGT8_Enable = &H200
        EGT7_Enable = &H100
        EGT6_Enable = &H80
        EGT5_Enable = &H40
        EGT4_Enable = &H20
        EGT3_Enable = &H10
        EGT2_Enable = &H8
        EGT1_Enable = &H4
        AMP1_Enable = &H2           ' Obsolescent - Use Amp1_Enable property to read or set this bit
        BAT1_Enable = &H1           ' Obsolescent - Use Bat1_Enable property to read or set this bit
        ''' <summary>
        ''' CHT_Any_Enabled covers bits 11 to 15 (CHT1 to CHT5) and EGT_Any_Enabled covers bits 2 to
        ''' 10 (EGT1 to EGT9); index 0 of CHT_Enabled and EGT_Enabled tests these masks.
        ''' </summary>
        CHT_Any_Enabled = &HF800
        EGT_Any_Enabled = &H7FC
    End Enum
    ' Primary (Left) display configuration bits
    Public Enum Cfg1Bits As Integer
        ''' <summary>
        ''' Bits of cfg1. CHT6 to CHT9 live in its low four bits, so CHT_Enabled splits the
        ''' cylinders between cfg0 and cfg1.
        ''' </summary>
        FUELP_Enable = &H8000       ' Obsolescent - Use FuelP_Enable property to read or set this bit
        MAP_Enable = &H4000         ' Obsolescent - Use MAP_Enable property to read or set this bit
        OILP_Enable = &H2000        ' Obsolescent - Use OilP_Enable property to read or set this bit
        EGT_Is_F = &H1000           ' Obsolescent - Use EGT_Is_F property to read or set this bit
        FUELF_Enable = &H800        ' Obsolescent - Use FuelF_Enable property to read or set this bit
        RPM_Enable = &H400          ' Obsolescent - Use RPM_Enable property to read or set this bit
        OAT_Enable = &H200          ' Obsolescent - Use OAT_Enable property to read or set this bit
        IAT_Enable = &H100          ' Obsolescent - Use IAT_Enable property to read or set this bit
        CDT_Enable = &H80
        TIT2_Enable = &H40          ' Obsolescent - Use TIT2_Enable property to read or set this bit
        TIT1_Enable = &H20          ' Obsolescent - Use TIT1_Enable property to read or set this bit
        OILT_Enable = &H10          ' Obsolescent - Use OilT_Enable property to read or set this bit
        CHT9_Enable = &H8           ' Obsolescent - Use CHT9_Enable property to read or set this bit
        CHT8_Enable = &H4           '  same as 0x12 above - "ECHT_ENABLE"
        CHT7_Enable = &H2
        CHT6_Enable = &H1

        ' EDMX Hack
        CHT_Any_Enabled = CHT9_Enable Or CHT8_Enable Or CHT7_Enable Or CHT6_Enable
    End Enum

    ' Number of Cylinders for RPM, Type, Engine Lift function bits 
    Public Enum Cfg2Bits As Integer
        ''' <summary>
        ''' The whole high byte of cfg2 holds one number rather than a flag; Cylinders_For_RPM
        ''' shifts it down by 8.
        ''' </summary>
        Cyls_For_RPM = &HFF00
        CHT_Type_J_Probe = &H80
        BAT2_Enable = &H40                      ' Obsolescent - Use Bat2_Enable property to read or set this bit
        Amp2_Enable = &H20                      ' Obsolescent - Use Amp2_Enable property to read or set this bit
        LVLL_Enable = &H10                      ' Obsolescent - Use LvlL_Enable property to read or set this bit
        LVLR_Enable = &H8                       ' Obsolescent - Use LvlR_Enable property to read or set this bit
        Turbine_EDM = &H4                       ' Obsolescent - Use Turbine_EDM property to read or set this bit
        Ng_Enable = &H2                         ' Obsolescent - Use Ng_Enable property to read or set this bit
        Np_Enable = &H1                         ' Obsolescent - Use Np_Enable property to read or set this bit
    End Enum

    ' Secondary (Right) display configuration and option bits
    Public Enum Cfg3Bits As Integer
        ''' <summary>
        ''' FP_SEL2, FP_SEL1 and FP_SEL0 together form a three-bit selector, with weights 4, 2 and
        ''' 1, that FPTransducer reads and writes.
        ''' </summary>
        FP_SEL2 = &H8000                        ' Obsolescent - Use FPTransducer property to read or set this bit
        EGT_In_Ones = &H4000
        OAT_Is_F = &H2000                       ' Obsolescent - Use OAT_Is_F property to read or set this bit
        ITT_Enable = &H1000                     ' Obsolescent - Use ITT_Enable property to read or set this bit
        Trip_Mode = &H800
        Carbureted = &H400                      ' Obsolescent - Use Carbureted property to read or set this bit
        Amp2_Charge_Mode = &H200
        Torque_Enable = &H100
        LCD_Enable = &H80                       ' Obsolescent - Use LCD_enable property to read or set this bit
        TELVERIA_Data_Enable = &H40                  ' Obsolescent - Use TELVERIA_Datastream_Enable property to read or set this bit
        Differential_Fuel_Flow = &H20
        Diesel_Enable = &H10
        Original_TIT = &H8
        FP_SEL1 = &H4                           ' Obsolescent - Use FPTransducer property to read or set this bit
        AMP1_Charge_Mode = &H2
        FP_SEL0 = &H1                           ' Obsolescent - Use FPTransducer property to read or set this bit
    End Enum
    ' Twin engine display config bits (Primary/Secondary)
    '  All these bits are reserved
    Public Enum Cfg4Bits As Integer
        ''' <summary>
        ''' Each bit of cfg4 marks one value for the primary field; the matching properties only
        ''' report these bits when IsPrimary is true.
        ''' </summary>
        SPARE1 = &H8000
        IAT_Primary = &H4000
        FP_Lo_Primary = &H2000
        FP_Hi_Primary = &H1000
        FF_Primary = &H800
        EGT_Primary = &H400
        DIF_Primary = &H200
        CLD_Primary = &H100
        CHT_Primary = &H80
        CDT_Primary = &H40
        BUS2_Lo_Primary = &H20
        BUS2_Hi_Primary = &H10
        BUS1_Lo_Primary = &H8
        BUS1_Hi_Primary = &H4
        AMP2_Primary = &H2
        AMP1_Primary = &H1
    End Enum
    ''' <summary>
    ''' Bits of cfg5 for the primary field, read through the same IsPrimary-gated properties as
    ''' cfg4.
    ''' </summary>
    Public Enum Cfg5Bits As Integer
        SPARE2 = &H8000
        REQ_Primary = &H4000
        REM_Primary = &H2000
        OILP_Lo_Primary = &H1000
        OILP_Hi_Primary = &H800
        OILT_Lo_Primary = &H400
        OILT_Hi_Primary = &H200
        OAT_Primary = &H100
        Np_Primary = &H80
        Ng_Primary = &H40
        MIN_Primary = &H20
        MAP_Primary = &H10
        LVLR_Primary = &H8
        LVLL_Primary = &H4
        LVLC_Primary = &H2
        ITT_Primary = &H1
    End Enum
    ''' <summary>
    ''' Only the low byte of cfg6 has named bits.
    ''' </summary>
    Public Enum Cfg6Bits As Integer
        FF_HI_Primary = &H80
        FBAL_Primary = &H40
        USD_Primary = &H20
        TORQ_Primary = &H10
        TIT2_Primary = &H8
        TIT1_Primary = &H4
        RPM_Primary = &H2
        RES_Primary = &H1
    End Enum
    ''' <summary>
    ''' Bits of cfg7; PRIMARY_INSTRUMENT and the two twin bits also steer loading and the *_Primary
    ''' properties.
    ''' </summary>
    Public Enum Cfg7Bits As Integer
        ''' <summary>
        ''' IsPrimary reads this bit live from cfg7, and every *_Primary getter and setter checks
        ''' IsPrimary.
        ''' </summary>
        PRIMARY_INSTRUMENT = &H8000
        TORQUE_IN_PSI = &H4000
        BLIND_ENABLE = &H2000
        CRB_ENABLE = &H400
        ''' <summary>
        ''' When both twin bits are set on load, the byte-array constructor clears them.
        ''' </summary>
        TWIN_RIGHT = &H2
        TWIN_LEFT = &H1
    End Enum
    ''' <summary>
    ''' LCD_Cfg bits, each exposed by a Boolean property; the OPTION_BIT_n members map to
    ''' DisplayOptionN.
    ''' </summary>
    Public Enum LCD_CfgBits As Integer
        OPTION_BIT_15 = &H8000
        OPTION_BIT_14 = &H4000
        OPTION_BIT_13 = &H2000
        TWIN_PAIR = &H1000
        OPTION_BIT_11 = &H800
        OPTION_BIT_10 = &H400
        OPTION_BIT_9 = &H200
        OPTION_BIT_8 = &H100
        OPTION_BIT_7 = &H80
        OPTION_BIT_6 = &H40
        FORE_AFT_TANKS = &H20
        DEBUG_MSGS = &H10
        TWELVE_HR_CLOCK = &H8
        MIRORO_DISPLAY = &H4
        NO_SMOOTHING = &H2
        SHOW_STATS = &H1
    End Enum

    ' Carburetor data filter (carbfilt, 2 bits).
    Public Enum CARB_FILTER As Integer
        ''' <summary>
        ''' carbfilt can only hold these four values because its setter masks with &amp;H3.
        ''' </summary>
        Off = 0
        Low = 1
        Med = 2
        High = 3
    End Enum

    ' Added version 3.0  - Fuel Level Measurement technique, default is 0x00 (Auto Select)
    Public Enum FS_TYPE As Byte
        ''' <summary>
        ''' Stored as one byte at CfgArgs.typ_n_pts; the fuel_sensor_type property keeps it in an
        ''' Integer backing field.
        ''' </summary>
        AUTO_SEL = &H0
        RESISTIVE = &H1
        CAPACITIVE = &H2
        BOTH = &H3
        VOLTS = &H4
        NONE = &HFF
    End Enum

    ' Fuel Calibration state - when FuelSensor Type is set to &H0, always zero otherwise
    Public Enum FUEL_CAL_STATE As Byte
        ''' <summary>
        ''' Read from and written to the single byte at CfgArgs.FUEL_CAL.
        ''' </summary>
        AUTO_FUEL_CAL_COMPLETE = &H0
        AUTO_FUEL_CAL_INIT = &H1
        AUTO_FUEL_CAL_WAIT_FOR_FILL = &H2
        AUTO_FUEL_CAL_DIR_DETECTION = &H3
        AUTO_FUEL_CAL_EMPTY_DETECTION = &H4
    End Enum

    ''' <summary>
    ''' CFG_DATA_SIZE and V107_CFG_DATA_SIZE are both 0xE4 (228).
    ''' </summary>
    Public Const CFG_DATA_SIZE As Short = CfgArgs.MAX_IDX
    Public Const V101_CFG_DATA_SIZE As Short = CfgArgs.V101_SIZE
    Public Const V105_CFG_DATA_SIZE As Short = CfgArgs.V105_SIZE
    Public Const V106_CFG_DATA_SIZE As Short = CfgArgs.V106_SIZE
    Public Const V107_CFG_DATA_SIZE As Short = CfgArgs.V107_SIZE
    ''' <summary>
    ''' Added to every CfgArgs offset by GetValue, GetByte, PutValue, PutByte, GetString and
    ''' PutString. Being Shared, it is set by whichever byte-array construction ran last, and it
    ''' then applies to every instance, including the shared GetValue and PutValue calls made by
    ''' f_lvl_struct. It starts at 34 and becomes 40 for V106 and V107 data.
    ''' </summary>
    Private Shared CFG_DATA_OFFSET As Short = 34

    ''' <summary>
    ''' EDMVersion and EDMBuildNo come from the constructor arguments rather than from the data
    ''' length. LowLVLLAlarm tests them, and both stay 0 after the parameterless constructor.
    ''' </summary>
    Private EDMVersion As Integer = 0
    Private EDMBuildNo As Integer = 0
    ''' <summary>
    ''' Version * 1000 + build, so version 107 build 828 gives 107828. The fuel pressure scaling and
    ''' AsBuiltOptions compare against such combined numbers.
    ''' </summary>
    Private FullVersion As Integer = 0

    ''' <summary>
    ''' Raised with True by Changed; no code here raises it with False.
    ''' </summary>
    Public Event CfgChanged(ByVal changed As Boolean)

    ''' <summary>
    ''' Every setter that reports a change funnels through here.
    ''' </summary>
    Private Sub Changed()
        RaiseEvent CfgChanged(True)
    End Sub

    ''' <summary>
    ''' Clears every bit of BitVal in data, then adds BitVal back when OnOff is true. Because the
    ''' bits were cleared first, the addition acts like Or and cannot carry, and a multi-bit mask is
    ''' set or cleared as a whole. For example data 0x0013, BitVal 0x0010 and OnOff False give
    ''' 0x0003. data is passed ByRef, so callers hand in the field itself.
    ''' </summary>
    Private Sub SetBitVal(ByRef data As Integer, ByVal BitVal As Integer, _
                            ByVal OnOff As Boolean)
        Try
            Dim InitVal, NotBitVal As Integer
            InitVal = data
            NotBitVal = Not BitVal
            InitVal = InitVal And NotBitVal
            If OnOff Then
                InitVal = InitVal + BitVal
            End If
            ' Only a real change updates the field and raises CfgChanged, so setting a bit that is
            ' already set stays silent.
            If data <> InitVal Then
                data = InitVal
                Me.Changed()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' Default tank sizes - private to class
    Private Function GetTankSize(ByRef lvls() As f_lvl_struct) As Integer
        ' Returns the largest val among entries whose rdg is above zero, skipping Nothing entries;
        ' with no such entry it returns 0. For vals 10, 20 and 15 with rdgs 100, 200 and 0 the
        ' result is 20, since the third entry is ignored.
        Dim sz As Integer = 0
        Dim i As Integer
        Try
            For i = 0 To 4
                If Not lvls(i) Is Nothing Then
                    If lvls(i).rdg > 0 Then
                        If lvls(i).val > sz Then sz = lvls(i).val
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        Return sz
    End Function

    ' Get default size of left (default primary) fuel tank
    Public ReadOnly Property LeftTankSize() As Integer
        Get
            ' The left table's largest calibrated val, found by GetTankSize; 0 when no left entry
            ' has a positive rdg.
            Return GetTankSize(lvl_lft)
        End Get

    End Property
    ' Get default size of right (default secondary) fuel tank
    Public ReadOnly Property RightTankSize() As Integer
        Get
            ' Same rule applied to the right table.
            Return GetTankSize(lvl_rht)
        End Get
    End Property
    ''' <summary>
    ''' Held in display units: the constructor multiplies the stored count by 5 and ToBytes divides
    ''' by 5 again.
    ''' </summary>
    Public Property amp_lim() As Integer
        Get
            Return m_amp_lim
        End Get
        Set(ByVal Value As Integer)
            ' Like most setters here, this stores the value and raises CfgChanged only when it
            ' differs, so repeated writes of the same value stay silent.
            If Value <> m_amp_lim Then
                m_amp_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property aux_tank() As Integer
        Get
            Return m_aux_tank
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_aux_tank Then
                m_aux_tank = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' bat_lo and bat_hi are single-byte counts times 5. For example a byte of 28 gives 140, and
    ''' ToBytes writes 140 / 5 = 28.
    ''' </summary>
    Public Property bat_lo() As Integer
        Get
            Return m_bat_lo
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_bat_lo Then
                m_bat_lo = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property bat_hi() As Integer
        Get
            Return m_bat_hi
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_bat_hi Then
                m_bat_hi = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property carbfilt() As Integer
        Get
            Return m_carbfilt
        End Get
        Set(ByVal Value As Integer)
            ' The comparison uses the unmasked value but the masked value is stored. Writing 5
            ' while m_carbfilt is 1 therefore stores 5 And 3 = 1 and still raises CfgChanged.
            If Value <> m_carbfilt Then
                m_carbfilt = Value And &H3
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' hi_cht is the first byte at CfgArgs.cht_n_dif times 5; egt_dif is the second byte times 10.
    ''' </summary>
    Public Property hi_cht() As Integer
        Get
            Return m_hi_cht
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_hi_cht Then
                m_hi_cht = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property hi_cld() As Integer
        Get
            Return m_hi_cld
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_hi_cld Then
                m_hi_cld = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property egt_dif() As Integer
        Get
            Return m_egt_dif
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_egt_dif Then
                m_egt_dif = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property eng_constant() As Integer
        Get
            Return m_eng_constant
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_eng_constant Then
                m_eng_constant = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' fp_lo and fp_hi use a per-count scale of 1, 5 or 10 depending on FPTransducer, FullVersion
    ''' and the turbine bit; the constructor and ToBytes choose the scale the same way.
    ''' </summary>
    Public Property fp_lo() As Integer
        Get
            Return m_fp_lo
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_fp_lo Then
                m_fp_lo = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property fp_hi() As Integer
        Get
            Return m_fp_hi
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_fp_hi Then
                m_fp_hi = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property fuelp_rdg() As Integer
        Get
            Return m_fuelp_rdg
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_fuelp_rdg Then
                m_fuelp_rdg = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property gpscode() As Integer
        Get
            Return m_gpscode
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_gpscode Then
                ' Only the low three bits are kept, so 9 is stored as 1; as with carbfilt, the
                ' change test runs on the unmasked value.
                m_gpscode = Value And 7
                Me.Changed()
            End If
        End Set
    End Property
    Public Property hp_c() As Integer
        Get
            Return m_hp_c
        End Get
        Set(ByVal value As Integer)
            If value <> m_hp_c Then
                m_hp_c = value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property kf1() As Integer
        Get
            Return m_kf1
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_kf1 Then
                m_kf1 = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property amps1_rdg() As Integer
        Get
            Return m_amps1_rdg
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_amps1_rdg Then
                m_amps1_rdg = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property low_end() As Integer
        Get
            Return m_low_end
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_low_end Then
                m_low_end = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' low_rem is held as ten times the stored word.
    ''' </summary>
    Public Property low_rem() As Integer
        Get
            Return m_low_rem
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_low_rem Then
                m_low_rem = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property main_tank() As Integer
        Get
            Return m_main_tank
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_main_tank Then
                m_main_tank = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property map_lim() As Integer
        Get
            Return m_map_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_map_lim Then
                m_map_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property map_low_lim() As Integer
        Get
            Return m_map_low_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_map_low_lim Then
                m_map_low_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property map_rdg() As Integer
        Get
            Return m_map_rdg
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_map_rdg Then
                m_map_rdg = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property map_val() As Integer
        Get
            Return m_map_val
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_map_val Then
                m_map_val = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored padded to at least eight characters, with every space turned into an underscore.
    ''' </summary>
    Public Property tail_no() As String
        Get
            Return m_tail_no
        End Get
        Set(ByVal Value As String)
            ' The incoming text is compared with the padded stored text. Writing "ABC" stores
            ' "ABC_____", and writing "ABC" again differs from that and raises CfgChanged again. A
            ' value of eight or more characters without spaces is stored as given.
            If Value <> m_tail_no Then
                ' PadRight only lengthens, so a text longer than eight characters is kept whole
                ' here and PutString later writes only its first eight characters. For example
                ' "N12 AB" becomes "N12_AB__".
                m_tail_no = Value.PadRight(8, "_"c).Replace(" ", "_")
                Me.Changed()
            End If
        End Set
    End Property
    Public Property oat_adj() As Integer
        Get
            Return m_oat_adj
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oat_adj Then
                m_oat_adj = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property oilt_lo() As Integer
        Get
            Return m_oilt_lo
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oilt_lo Then
                m_oilt_lo = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property oilt_hi() As Integer
        Get
            Return m_oilt_hi
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oilt_hi Then
                m_oilt_hi = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property oilp_lo() As Integer
        Get
            Return m_oilp_lo
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oilp_lo Then
                m_oilp_lo = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property oilp_hi() As Integer
        Get
            Return m_oilp_hi
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oilp_hi Then
                m_oilp_hi = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property oilp_rdg() As Integer
        Get
            Return m_oilp_rdg
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oilp_rdg Then
                m_oilp_rdg = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property amps2_rdg() As Integer
        Get
            Return m_amps2_rdg
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_amps2_rdg Then
                m_amps2_rdg = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property orig_tit() As Integer
        Get
            Return m_orig_tit
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_orig_tit Then
                m_orig_tit = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property p5v_rdg() As Integer
        Get
            Return m_p5v_rdg
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_p5v_rdg Then
                m_p5v_rdg = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' rectime is twice the stored word; rpm_hi, rpm_hobs and rpm_lim below are ten times theirs.
    ''' </summary>
    Public Property rectime() As Integer
        Get
            Return m_rectime
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_rectime Then
                m_rectime = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property rpm_hi() As Integer
        Get
            Return m_rpm_hi
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_rpm_hi Then
                m_rpm_hi = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property rpm_hobs() As Integer
        Get
            Return m_rpm_hobs
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_rpm_hobs Then
                m_rpm_hobs = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property rpm_lim() As Integer
        Get
            Return m_rpm_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_rpm_lim Then
                m_rpm_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property scanrate() As Integer
        Get
            Return m_scanrate
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_scanrate Then
                m_scanrate = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property hpwr_val() As Integer
        Get
            Return m_hpwr_val
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_hpwr_val Then
                m_hpwr_val = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' hi_tit is the first byte at CfgArgs.tit_n_cld times 10, and hi_cld is the second byte times
    ''' 5.
    ''' </summary>
    Public Property hi_tit() As Integer
        Get
            Return m_hi_tit
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_hi_tit Then
                m_hi_tit = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property fuel_sensor_type() As FS_TYPE
        Get
            ' The backing field is an Integer, so each read narrows it to the byte-sized FS_TYPE.
            Return CType(CByte(m_fs_type), FS_TYPE)
        End Get
        Set(ByVal Value As FS_TYPE)
            If CByte(Value) <> m_fs_type Then
                m_fs_type = CType(Value, Byte)
                Me.Changed()
            End If
        End Set
    End Property
    Public Property fuel_sensor_pts() As Integer
        Get
            Return m_fs_pts
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_fs_pts Then
                m_fs_pts = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property units_idx() As Integer
        Get
            Return m_units_idx
        End Get
        Set(ByVal Value As Integer)
            ' Only 0 through 3 are accepted. Any other value is ignored without an event, so a
            ' stored word of 7 leaves units_idx at its previous value, which is 0 after
            ' construction.
            If Value <> m_units_idx And Value > -1 And Value < 4 Then
                m_units_idx = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property kf2() As Integer
        Get
            Return m_kf2
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_kf2 Then
                m_kf2 = Value
                Me.Changed()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike tail_no, no padding or space conversion is applied here; PutString pads with spaces
    ''' to 20 characters when writing.
    ''' </summary>
    Public Property AC_Type() As String
        Get
            Return m_AC_TYPE
        End Get
        Set(ByVal Value As String)
            If Value <> m_AC_TYPE Then
                m_AC_TYPE = Value
                Me.Changed()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The backing field is the enum itself, written as one byte by ToBytes.
    ''' </summary>
    Public Property FuelCalState() As FUEL_CAL_STATE
        Get
            Return m_FuelCalState
        End Get
        Set(ByVal Value As FUEL_CAL_STATE)
            If Value <> m_FuelCalState Then
                m_FuelCalState = Value
                Me.Changed()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Backing fields, in display units for the scaled limits; for example m_hi_cht holds 5 times
    ''' the stored byte. The constructor fills the V105-layout fields through their properties but
    ''' assigns the later fields directly. LoadOfflineData also writes them directly, skipping the
    ''' setters' masks, range checks and events.
    ''' </summary>
    Private m_aux_tank As Integer
    Private m_bat_lo As Integer
    Private m_bat_hi As Integer
    Private m_carbfilt As Integer
    Private m_hi_cht As Integer
    Private m_hi_cld As Integer
    Private m_egt_dif As Integer
    Private m_eng_constant As Integer
    Private m_fp_lo As Integer
    Private m_fp_hi As Integer
    Private m_fuelp_rdg As Integer
    Private m_gpscode As Integer
    Private m_hp_c As Integer
    Private m_kf1 As Integer
    Private m_amps1_rdg As Integer
    Private m_low_end As Integer
    Private m_low_rem As Integer
    Private m_main_tank As Integer
    Private m_map_lim As Integer
    Private m_map_rdg As Integer
    Private m_map_val As Integer
    Private m_tail_no As String
    Private m_oat_adj As Integer
    Private m_oilt_lo As Integer
    Private m_oilt_hi As Integer
    Private m_oilp_lo As Integer
    Private m_oilp_hi As Integer
    Private m_oilp_rdg As Integer
    Private m_amps2_rdg As Integer
    Private m_orig_tit As Integer
    Private m_p5v_rdg As Integer
    Private m_rectime As Integer
    Private m_rpm_hi As Integer
    Private m_rpm_hobs As Integer
    Private m_rpm_lim As Integer
    Private m_scanrate As Integer
    Private m_hpwr_val As Integer
    Private m_hi_tit As Integer
    Private m_fs_type As Integer
    Private m_fs_pts As Integer
    Private m_units_idx As Integer
    Private m_kf2 As Integer
    Private m_AC_TYPE As String
    Private m_fuel_cfg_bits As Integer
    Private m_fuel_bal_lim As Integer
    Private m_ff_lo As Integer
    Private m_ff_hi As Integer
    Private m_amps_shunt As Integer
    Private m_itt_lim As Integer
    Private m_trq_lim As Integer
    Private m_Ng_constant As Integer
    Private m_Ng_hi_lim As Integer
    Private m_Ng_lo_lim As Integer
    Private m_Np_tachval As Integer
    Private m_Np_100pct As Integer
    Private m_n2_lim As Integer
    Private m_cdt_lim As Integer
    Private m_map_low_lim As Integer
    Private m_amp_lim As Integer
    Private m_amps_caution As Integer
    Private m_bal_caution As Integer
    Private m_bus_caution As Integer
    Private m_cdt_caution As Integer
    Private m_cht_caution As Integer
    Private m_cld_caution As Integer
    Private m_dif_caution As Integer
    Private m_end_caution As Integer
    Private m_ff_caution As Integer
    Private m_fp_caution As Integer
    Private m_map_caution As Integer
    Private m_oilt_caution As Integer
    Private m_oilp_caution As Integer
    Private m_rem_caution As Integer
    Private m_rpm_caution As Integer
    Private m_tit_caution As Integer
    Private m_LVLL_lim As Integer
    Private m_LVLR_lim As Integer

    Private m_FuelCalState As FUEL_CAL_STATE
    ''' <summary>
    ''' Holds the word at offset 130, but only for data with FullVersion above 107832; otherwise the
    ''' constructor stores 0 here.
    ''' </summary>
    Private m_OptionsSet As Integer

    ''' <summary>
    ''' FuelBalAlarm and FuelCfgBits are the two bytes at CfgArgs.fuel_cfg_n_bal: the configuration
    ''' bits come first and the balance limit second.
    ''' </summary>
    Public Property FuelBalAlarm() As Integer
        Get
            Return m_fuel_bal_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_fuel_bal_lim Then
                m_fuel_bal_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property FuelCfgBits() As Integer
        Get
            Return m_fuel_cfg_bits
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_fuel_cfg_bits Then
                m_fuel_cfg_bits = Value
                Me.Changed()
            End If
        End Set
    End Property
    ' Valid Only Version 105 and later
    Public Property ff_lo() As Integer
        Get
            Return m_ff_lo
        End Get
        Set(ByVal Value As Integer)
            ' The new value is accepted only when EDM_Version is above 105, that is for V106 or
            ' V107 data; otherwise the write is ignored. The constructor fills m_ff_lo directly,
            ' so loading is not gated.
            If Value <> m_ff_lo AndAlso EDM_Version > 105 Then
                m_ff_lo = Value
                Me.Changed()
            End If
        End Set
    End Property
    ' Valid Only Version 105 and later
    Public Property ff_hi() As Integer
        Get
            Return m_ff_hi
        End Get
        Set(ByVal Value As Integer)
            ' Same EDM_Version gate as ff_lo.
            If Value <> m_ff_hi AndAlso EDM_Version > 105 Then
                m_ff_hi = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read and written as a raw word with no scaling, like the turbine limits that follow.
    ''' </summary>
    Public Property amps_shunt() As Integer
        Get
            Return m_amps_shunt
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_amps_shunt Then
                m_amps_shunt = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' cdt_limit is five times the stored word, as is map_low_lim.
    ''' </summary>
    Public Property cdt_limit() As Integer
        Get
            Return m_cdt_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_cdt_lim Then
                m_cdt_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' ITT_lim, Torque_lim, Ng_constant, Ng_hi_lim and Np_lim are raw words with no scaling in
    ''' either direction.
    ''' </summary>
    Public Property ITT_lim() As Integer
        Get
            Return m_itt_lim
        End Get
        Set(ByVal value As Integer)
            If value <> m_itt_lim Then
                m_itt_lim = value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property Torque_lim() As Integer
        Get
            Return m_trq_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_trq_lim Then
                m_trq_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property Ng_constant() As Integer
        Get
            Return m_Ng_constant
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_Ng_constant Then
                m_Ng_constant = Value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property Ng_hi_lim() As Integer
        Get
            Return m_Ng_hi_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_Ng_hi_lim Then
                m_Ng_hi_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Ng_lo_lim, Np_tach_val and Np_100pct_rpm are V107 words, also read and written raw.
    ''' </summary>
    Public Property Ng_lo_lim() As Integer
        Get
            Return m_Ng_lo_lim
        End Get
        Set(ByVal value As Integer)
            If value <> m_Ng_lo_lim Then
                m_Ng_lo_lim = value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property Np_tach_val() As Integer
        Get
            Return m_Np_tachval
        End Get
        Set(ByVal value As Integer)
            If value <> m_Np_tachval Then
                m_Np_tachval = value
                Me.Changed()
            End If
        End Set
    End Property
    Public Property Np_100pct_rpm() As Integer
        Get
            Return m_Np_100pct
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_Np_100pct Then
                m_Np_100pct = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Backed by m_n2_lim, which is read from and written to CfgArgs.n2_lim.
    ''' </summary>
    Public Property Np_lim() As Integer
        Get
            Return m_n2_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_n2_lim Then
                m_n2_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The caution setters store the new value without raising CfgChanged, unlike the other limits.
    ''' </summary>
    Public Property amps_caution() As Integer
        Get
            Return m_amps_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_amps_caution Then
                m_amps_caution = Value
            End If
        End Set
    End Property
    Public Property bal_caution() As Integer
        Get
            Return m_bal_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_bal_caution Then
                m_bal_caution = Value
            End If
        End Set
    End Property
    Public Property bus_caution() As Integer
        Get
            Return m_bus_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_bus_caution Then
                m_bus_caution = Value
            End If
        End Set
    End Property
    Public Property cdt_caution() As Integer
        Get
            Return m_cdt_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_cdt_caution Then
                m_cdt_caution = Value
            End If
        End Set
    End Property
    Public Property cht_caution() As Integer
        Get
            Return m_cht_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_cht_caution Then
                m_cht_caution = Value
            End If
        End Set
    End Property
    Public Property cld_caution() As Integer
        Get
            Return m_cld_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_cld_caution Then
                m_cld_caution = Value
            End If
        End Set
    End Property
    Public Property dif_caution() As Integer
        Get
            Return m_dif_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_dif_caution Then
                m_dif_caution = Value
            End If
        End Set
    End Property
    Public Property end_caution() As Integer
        Get
            Return m_end_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_end_caution Then
                m_end_caution = Value
            End If
        End Set
    End Property
    Public Property ff_caution() As Integer
        Get
            Return m_ff_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_ff_caution Then
                m_ff_caution = Value
            End If
        End Set
    End Property
    Public Property fp_caution() As Integer
        Get
            Return m_fp_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_fp_caution Then
                m_fp_caution = Value
            End If
        End Set
    End Property
    Public Property map_caution() As Integer
        Get
            Return m_map_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_map_caution Then
                m_map_caution = Value
            End If
        End Set
    End Property
    Public Property oilt_caution() As Integer
        Get
            Return m_oilt_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oilt_caution Then
                m_oilt_caution = Value
            End If
        End Set
    End Property
    Public Property oilp_caution() As Integer
        Get
            Return m_oilp_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_oilp_caution Then
                m_oilp_caution = Value
            End If
        End Set
    End Property
    Public Property rem_caution() As Integer
        Get
            Return m_rem_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_rem_caution Then
                m_rem_caution = Value
            End If
        End Set
    End Property
    Public Property rpm_caution() As Integer
        Get
            Return m_rpm_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_rpm_caution Then
                m_rpm_caution = Value
            End If
        End Set
    End Property
    Public Property tit_caution() As Integer
        Get
            Return m_tit_caution
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_tit_caution Then
                m_tit_caution = Value
            End If
        End Set
    End Property
    ' Added with V107.776 - enables Low Level pair alarms
    Public Property LowLVLLAlarm() As Integer
        Get
            ' Reports 0 for anything older than version 107 build 776. Version 106 gives 0,
            ' version 107 with build 775 gives 0, and version 107 with build 776 returns the
            ' stored byte. EDMVersion is 0 after the parameterless constructor, so such an
            ' instance also reports 0.
            If EDMVersion < 107 Then Return 0
            If EDMVersion = 107 And EDMBuildNo < 776 Then Return 0
            Return m_LVLL_lim
        End Get
        Set(ByVal Value As Integer)
            ' The setter is not version-gated, and ToBytes writes m_LVLL_lim whenever the data is
            ' longer than the V105 image.
            If Value <> m_LVLL_lim Then
                m_LVLL_lim = Value
                Me.Changed()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Neither accessor is version-gated, unlike LowLVLLAlarm.
    ''' </summary>
    Public Property LowLVLRAlarm() As Integer
        Get
            Return m_LVLR_lim
        End Get
        Set(ByVal Value As Integer)
            If Value <> m_LVLR_lim Then
                m_LVLR_lim = Value
                Me.Changed()
            End If
        End Set
    End Property

    '#Region "Properties valid in raw 112-byte config"
    ' CHT Enables
    ' CHT_Enabled(n) - PROPERTY READ/WRITE
    ' True/False response where n corresponds to CHT channel (n = 1 through 9)
    Public Property CHT_Enabled(ByVal Cyl As Integer) As Boolean
        Get
        ' Cylinders 1 to 5 read bits of cfg0, and cylinders 6 to 9 read bits of cfg1. Any index
        ' outside 0 to 9 falls through and returns the default False.
        Select Case Cyl
            Case 0
                ' Index 0 reports whether any CHT channel is enabled in either word; for example
                ' it is True when only CHT7 (cfg1 bit 1) is set.
                Return IIf(((cfg0 And CfgData.Cfg0Bits.CHT_Any_Enabled) Or (cfg1 And CfgData.Cfg1Bits.CHT_Any_Enabled)) <> 0, True, False)
            Case 1
                Return IIf((cfg0 And CfgData.Cfg0Bits.CHT1_Enable) <> 0, True, False)
            Case 2
                Return IIf((cfg0 And CfgData.Cfg0Bits.CHT2_Enable) <> 0, True, False)
            Case 3
                Return IIf((cfg0 And CfgData.Cfg0Bits.CHT3_Enable) <> 0, True, False)
            Case 4
                Return IIf((cfg0 And CfgData.Cfg0Bits.CHT4_Enable) <> 0, True, False)
            Case 5
                Return IIf((cfg0 And CfgData.Cfg0Bits.CHT5_Enable) <> 0, True, False)
            Case 6
                Return IIf((cfg1 And CfgData.Cfg1Bits.CHT6_Enable) <> 0, True, False)
            Case 7
                Return IIf((cfg1 And CfgData.Cfg1Bits.CHT7_Enable) <> 0, True, False)
            Case 8
                Return IIf((cfg1 And CfgData.Cfg1Bits.CHT8_Enable) <> 0, True, False)
            Case 9
                Return IIf((cfg1 And CfgData.Cfg1Bits.CHT9_Enable) <> 0, True, False)
        End Select
        End Get
        Set(ByVal enabled As Boolean)
        ' Index 0 and out-of-range indices change nothing, so this property cannot set all
        ' channels at once.
        Select Case Cyl
            Case 1
                SetBitVal(cfg0, CfgData.Cfg0Bits.CHT1_Enable, enabled)
            Case 2
                SetBitVal(cfg0, CfgData.Cfg0Bits.CHT2_Enable, enabled)
            Case 3
                SetBitVal(cfg0, CfgData.Cfg0Bits.CHT3_Enable, enabled)
            Case 4
                SetBitVal(cfg0, CfgData.Cfg0Bits.CHT4_Enable, enabled)
            Case 5
                SetBitVal(cfg0, CfgData.Cfg0Bits.CHT5_Enable, enabled)
            Case 6
                SetBitVal(cfg1, CfgData.Cfg1Bits.CHT6_Enable, enabled)
            Case 7
                SetBitVal(cfg1, CfgData.Cfg1Bits.CHT7_Enable, enabled)
            Case 8
                SetBitVal(cfg1, CfgData.Cfg1Bits.CHT8_Enable, enabled)
            Case 9
                SetBitVal(cfg1, CfgData.Cfg1Bits.CHT9_Enable, enabled)
        End Select
        End Set
    End Property

    Public Property EGT_Enabled(ByVal Cyl As Integer) As Boolean
        ' Indices outside 0 to 9 return False.
        Get
        Select Case Cyl
            Case 0
                ' Index 0 tests the EGT_Any_Enabled mask, so it is True when any of EGT1 to EGT9
                ' is set.
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT_Any_Enabled) <> 0, True, False)
            Case 1
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT1_Enable) <> 0, True, False)
            Case 2
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT2_Enable) <> 0, True, False)
            Case 3
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT3_Enable) <> 0, True, False)
            Case 4
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT4_Enable) <> 0, True, False)
            Case 5
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT5_Enable) <> 0, True, False)
            Case 6
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT6_Enable) <> 0, True, False)
            Case 7
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT7_Enable) <> 0, True, False)
            Case 8
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT8_Enable) <> 0, True, False)
            Case 9
                Return IIf((cfg0 And CfgData.Cfg0Bits.EGT9_Enable) <> 0, True, False)
        End Select
        End Get
        Set(ByVal enabled As Boolean)
        ' Writes are refused when this instance reports EGT to the primary field, which requires
        ' IsPrimary, unless Globals.AutoLoad is set; the refused write is dropped silently.
        If EGT_Primary And Not Globals.AutoLoad Then Exit Property
        Select Case Cyl
            Case 1
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT1_Enable, enabled)
            Case 2
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT2_Enable, enabled)
            Case 3
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT3_Enable, enabled)
            Case 4
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT4_Enable, enabled)
            Case 5
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT5_Enable, enabled)
            Case 6
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT6_Enable, enabled)
            Case 7
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT7_Enable, enabled)
            Case 8
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT8_Enable, enabled)
            Case 9
                SetBitVal(cfg0, CfgData.Cfg0Bits.EGT9_Enable, enabled)
        End Select
        End Set
    End Property

    ' Amp1_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not Amp1 is installed
    Public Property Amp1_Enable() As Boolean
        Get
            ' AMP1_Enable is bit 1 of cfg0.
            Return ((cfg0 And Cfg0Bits.AMP1_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            ' Clears the bit, then Xors it back in when Value is true, which sets it. Unlike
            ' SetBitVal, this writes cfg0 directly and never raises CfgChanged.
            cfg0 = (cfg0 And Not Cfg0Bits.AMP1_Enable) Xor _
                    IIf(Value, Cfg0Bits.AMP1_Enable, 0)
        End Set
    End Property

    ' Bat1_Enable - PROPERTY READ/WRITE
    '   True/False response indicates whether Bat1 Enable bit is enabled or not
    Public Property Bat1_Enable() As Boolean
        Get
            Return ((cfg0 And Cfg0Bits.BAT1_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            ' Goes through SetBitVal, so a real change raises CfgChanged, unlike Amp1_Enable
            ' above.
            SetBitVal(cfg0, Cfg0Bits.BAT1_Enable, Value)
        End Set
    End Property

    ' FuelP_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether FuelP is enabled or not
    Public Property FuelP_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.FUELP_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.FUELP_Enable, Value)
        End Set
    End Property

    ' MAP_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether the MAP channel is enabled or not
    Public Property MAP_Enable() As Boolean
        Get
            Return (cfg1 And Cfg1Bits.MAP_Enable) <> 0
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.MAP_Enable, Value)
        End Set
    End Property

    ' OilP_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether the Oil Pressure channel is enabled or not
    Public Property OilP_Enable() As Boolean
        Get
            Return (cfg1 And Cfg1Bits.OILP_Enable) <> 0
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.OILP_Enable, Value)
        End Set
    End Property

    ' EGT_Is_F - PROPERTY READ/WRITE
    '  True/False response indicates whether or not EGT probes read in Fahrenheit or Celsius
    '  Note that even if EGT probes are read in Fahrenheit the OAT probe may operate in
    '    different degree units (Celsius/Fahrenheit)
    Public Property EGT_Is_F() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.EGT_Is_F) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.EGT_Is_F, Value)
        End Set
    End Property

    ' FuelF_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not a second left fuel flow channel is enabled
    Public Property FuelF_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.FUELF_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.FUELF_Enable, Value)
        End Set
    End Property

    ' RPM_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not the RPM channel is enabled
    Public Property RPM_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.RPM_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.RPM_Enable, Value)
        End Set
    End Property

    ' OAT_Enable - PROPERTY READ/WRITE
    '  True/False repsonse indicates whether or not the Outside Air Temperature is enabled
    Public Property OAT_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.OAT_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.OAT_Enable, Value)
        End Set
    End Property

    ' IAT_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not the Intake Air Temperature channel is enabled
    Public Property IAT_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.IAT_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.IAT_Enable, Value)
        End Set
    End Property

    ' CRB_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not the Force Carburetor Enable is set
    Public Property CRB_Enable() As Boolean
        Get
            Return ((cfg7 And Cfg7Bits.CRB_ENABLE) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg7, Cfg7Bits.CRB_ENABLE, Value)
        End Set
    End Property

    ' CDT_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not CDT is enabled
    Public Property CDT_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.CDT_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.CDT_Enable, Value)
        End Set
    End Property

    ' TIT1_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not TIT1 is enabled
    Public Property TIT1_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.TIT1_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.TIT1_Enable, Value)
        End Set
    End Property

    ' TIT2_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not TIT2 is enabled
    Public Property TIT2_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.TIT2_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.TIT2_Enable, Value)
        End Set
    End Property

    ' OilT_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not Oil Temperature is enabled
    Public Property OilT_Enable() As Boolean
        Get
            Return ((cfg1 And Cfg1Bits.OILT_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg1, Cfg1Bits.OILT_Enable, Value)
        End Set
    End Property

    ' Cylinders_For_RPM - PROPERTY READ/WRITE
    '  Integer response indicates how many cylinders are mulitpled when counting revolutions per minute
    Public Property Cylinders_For_RPM() As Integer
        Get
            ' The mask keeps bits 8 to 15 and the shift moves them down, so cfg2 of 0x0610 gives
            ' 6. A negative cfg2 still gives 0 to 255 because the mask is positive.
            Return (cfg2 And Cfg2Bits.Cyls_For_RPM) >> 8
        End Get
        Set(ByVal Value As Integer)
            ' Compares the current field against the shifted new value, then replaces the high
            ' byte; cfg2 0x0410 with Value 6 becomes 0x0010 + 0x0600 = 0x0610. Value is not
            ' masked, so it must lie within 0 to 255 to stay inside the field.
            If (cfg2 And Cfg2Bits.Cyls_For_RPM) <> (Value << 8) Then
                cfg2 = (cfg2 And Not Cfg2Bits.Cyls_For_RPM) + (Value << 8)
                Me.Changed()
            End If
        End Set
    End Property

    ' CHT_Type_J_Probe - PROPERTY READ/WRITE
    '   True/False response indicates wether or not the CHTs are type J (beta feature - unsupported)
    Public Property CHT_Type_J_Probe() As Boolean
        Get
            ' ToBytes forces this bit off before writing, so it never reaches the byte image as
            ' set.
            Return ((cfg2 And Cfg2Bits.CHT_Type_J_Probe) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.CHT_Type_J_Probe, Value)
        End Set
    End Property

    ' Bat2_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not Bat2 Enable bit is enabled or not
    Public Property Bat2_Enable() As Boolean
        Get
            Return ((cfg2 And Cfg2Bits.BAT2_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.BAT2_Enable, Value)
        End Set
    End Property

    ' Amp2_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not Amp2 Enable is installed
    Public Property Amp2_Enable() As Boolean
        Get
            Return ((cfg2 And Cfg2Bits.Amp2_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.Amp2_Enable, Value)
        End Set
    End Property

    ' LVLL_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not the Low Level Left fuel channel is enabled
    Public Property LVLL_Enable() As Boolean
        Get
            Return ((cfg2 And Cfg2Bits.LVLL_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.LVLL_Enable, Value)
        End Set
    End Property

    ' LVLR_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not the Low Level Right fuel channel is enabled
    Public Property LVLR_Enable() As Boolean
        Get
            Return ((cfg2 And Cfg2Bits.LVLR_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.LVLR_Enable, Value)
        End Set
    End Property

    ' Turbine_EDM - PROPERTY READ/WRITE
    ' True/False response indicates whether or not Turbine is enabled
    Public Property Turbine_EDM() As Boolean
        Get
            Return ((cfg2 And Cfg2Bits.Turbine_EDM) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.Turbine_EDM, Value)
        End Set
    End Property

    ' Ng_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not Ng is enabled
    Public Property Ng_Enable() As Boolean
        Get
            Return ((cfg2 And Cfg2Bits.Ng_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.Ng_Enable, Value)
        End Set
    End Property

    ' Np_Enable - PROPERTY READ/WRITE
    '  True/False response indicates whether or not Np is enabled
    Public Property Np_Enable() As Boolean
        Get
            Return ((cfg2 And Cfg2Bits.Np_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg2, Cfg2Bits.Np_Enable, Value)
        End Set
    End Property

    ''' <summary>
    ''' FP_SEL2 is the high bit of the transducer selector; FPTransducer combines it with FP_SEL1
    ''' and FP_SEL0.
    ''' </summary>
    Public Property FP_SEL2() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.FP_SEL2) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.FP_SEL2, Value)
        End Set
    End Property

    Public Property EGT_In_Ones() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.EGT_In_Ones) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.EGT_In_Ones, Value)
        End Set
    End Property

    Public Property OAT_Is_F() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.OAT_Is_F) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.OAT_Is_F, Value)
        End Set
    End Property

    Public Property ITT_Enable() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.ITT_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.ITT_Enable, Value)
        End Set
    End Property

    ''' <summary>
    ''' Bit 0x800 of cfg3, set and cleared through SetBitVal like the other cfg3 flags.
    ''' </summary>
    Public Property Trip_Fuel_Mode() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.Trip_Mode) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.Trip_Mode, Value)
        End Set
    End Property

    Public Property Carbureted() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.Carbureted) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.Carbureted, Value)
        End Set
    End Property

    ''' <summary>
    ''' Amp1_Charge_Mode is bit 1 of cfg3, and Amp2_Charge_Mode below is bit 9.
    ''' </summary>
    Public Property Amp1_Charge_Mode() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.AMP1_Charge_Mode) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.AMP1_Charge_Mode, Value)
        End Set
    End Property

    Public Property Amp2_Charge_Mode() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.Amp2_Charge_Mode) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.Amp2_Charge_Mode, Value)
        End Set
    End Property

    Public Property Torque_Enable() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.Torque_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.Torque_Enable, Value)
        End Set
    End Property

    ''' <summary>
    ''' The LCD_Cfg flags below all go through SetBitVal, so a change raises CfgChanged. The
    ''' constructor zeroes LCD_Cfg under Globals.AutoLoad, so these flags read False afterwards
    ''' until they are set again.
    ''' </summary>
    Public Property ShowStats() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.SHOW_STATS) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.SHOW_STATS, Value)
        End Set
    End Property
    Public Property NoSmoothing() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.NO_SMOOTHING) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.NO_SMOOTHING, Value)
        End Set
    End Property
    Public Property MIRORO_Display() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.MIRORO_DISPLAY) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.MIRORO_DISPLAY, Value)
        End Set
    End Property
    Public Property Display12HourClock() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.TWELVE_HR_CLOCK) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.TWELVE_HR_CLOCK, Value)
        End Set
    End Property
    Public Property DisplayDebug() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.DEBUG_MSGS) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.DEBUG_MSGS, Value)
        End Set
    End Property
    Public Property DisplayForeAftTanks() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.FORE_AFT_TANKS) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.FORE_AFT_TANKS, Value)
        End Set
    End Property
    Public Property DisplayOption6() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_6) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_6, Value)
        End Set
    End Property
    Public Property DisplayOption7() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_7) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_7, Value)
        End Set
    End Property
    Public Property DisplayOption8() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_8) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_8, Value)
        End Set
    End Property
    Public Property DisplayOption9() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_9) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_9, Value)
        End Set
    End Property
    Public Property DisplayOption10() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_10) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_10, Value)
        End Set
    End Property
    Public Property DisplayOption11() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_11) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_11, Value)
        End Set
    End Property
    ''' <summary>
    ''' DisplayTwinLabels uses TWIN_PAIR, bit 12 of LCD_Cfg.
    ''' </summary>
    Public Property DisplayTwinLabels() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.TWIN_PAIR) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.TWIN_PAIR, Value)
        End Set
    End Property
    Public Property DisplayOption13() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_13) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_13, Value)
        End Set
    End Property
    Public Property DisplayOption14() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_14) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_14, Value)
        End Set
    End Property
    Public Property DisplayOption15() As Boolean
        Get
            Return ((LCD_Cfg And LCD_CfgBits.OPTION_BIT_15) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(LCD_Cfg, LCD_CfgBits.OPTION_BIT_15, Value)
        End Set
    End Property


    ''' <summary>
    ''' Read-only, so BLIND_ENABLE changes only through cfg7 itself or the load paths.
    ''' </summary>
    Public ReadOnly Property Blind_EDM_enable() As Boolean
        Get
            Return ((cfg7 And Cfg7Bits.BLIND_ENABLE) <> 0)
        End Get
    End Property
    ''' <summary>
    ''' TWIN_LEFT and TWIN_RIGHT are the low two bits of cfg7; the constructor clears both when it
    ''' finds both set.
    ''' </summary>
    Public Property TwinLeft() As Boolean
        Get
            Return ((cfg7 And Cfg7Bits.TWIN_LEFT) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg7, Cfg7Bits.TWIN_LEFT, Value)
        End Set
    End Property
    Public Property TwinRight() As Boolean
        Get
            Return ((cfg7 And Cfg7Bits.TWIN_RIGHT) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg7, Cfg7Bits.TWIN_RIGHT, Value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only, like TELVERIA_Datastream_Enable below; these bits change only when cfg3 is
    ''' written as a whole.
    ''' </summary>
    Public ReadOnly Property LCD_enable() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.LCD_Enable) <> 0)
        End Get
    End Property

    Public ReadOnly Property TELVERIA_Datastream_Enable() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.TELVERIA_Data_Enable) <> 0)
        End Get
    End Property

    ''' <summary>
    ''' Differential_Fuel_Flow is bit 5 of cfg3.
    ''' </summary>
    Public Property Differential_Fuel_Enable() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.Differential_Fuel_Flow) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.Differential_Fuel_Flow, Value)
        End Set
    End Property

    Public Property Diesel_Enable() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.Diesel_Enable) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.Diesel_Enable, Value)
        End Set
    End Property

    Public Property Original_TIT() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.Original_TIT) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.Original_TIT, Value)
        End Set
    End Property

    Public Property FP_SEL1() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.FP_SEL1) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.FP_SEL1, Value)
        End Set
    End Property

    ' cfg3.FP_SEL0
    '  High bit is in cfg3.FP_SEL2
    Public Property FP_SEL0() As Boolean
        Get
            Return ((cfg3 And Cfg3Bits.FP_SEL0) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            SetBitVal(cfg3, Cfg3Bits.FP_SEL0, Value)
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when fuel pressure is off; otherwise it returns the three selector bits plus 1,
    ''' giving 1 to 8. With FP_SEL0 and FP_SEL2 set and FP_SEL1 clear, the selector is 1 + 4 = 5 and
    ''' the result is 6.
    ''' </summary>
    Public Property FPTransducer() As Integer
        Get
            If Not FuelP_Enable Then Return 0
            Dim FP_SEL As Integer = 0
            If FP_SEL0 Then FP_SEL += 1
            If FP_SEL1 Then FP_SEL += 2
            If FP_SEL2 Then FP_SEL += 4
            Return FP_SEL + 1
        End Get
        Set(ByVal Value As Integer)
            ' Each case writes all three selector bits, so the result does not depend on the
            ' earlier selection. Only 0 changes FuelP_Enable. Values 1 to 5 leave it as it is, so
            ' after setting 3 with fuel pressure off, the getter still returns 0 until
            ' FuelP_Enable is set.
            Select Case Value
                Case 0
                    FP_SEL0 = False
                    FP_SEL1 = False
                    FP_SEL2 = False
                    FuelP_Enable = False
                ' Selection 1 is all three bits clear, the inverse of the getter's "+ 1".
                Case 1
                    FP_SEL0 = False
                    FP_SEL1 = False
                    FP_SEL2 = False
                Case 2
                    FP_SEL0 = True
                    FP_SEL1 = False
                    FP_SEL2 = False
                Case 3
                    FP_SEL0 = False
                    FP_SEL1 = True
                    FP_SEL2 = False
                Case 4
                    FP_SEL0 = True
                    FP_SEL1 = True
                    FP_SEL2 = False
                ' Selection 5 sets only FP_SEL2, giving selector 4.
                Case 5
                    FP_SEL0 = False
                    FP_SEL1 = False
                    FP_SEL2 = True
                ' Selections 6 to 8, which the getter can report, and any other value change no
                ' bits and only log the message.
                Case Else
                    DbgOut("Internal Error!  Invalid fuel pressure transducer selection")
            End Select
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Amp1 to Primary Field
    Public Property AMP1_Primary() As Boolean
        Get
            ' The *_Primary getters report False whenever this instance is not the primary
            ' instrument, whatever the bit holds.
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.AMP1_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            ' The *_Primary setters are refused on a primary instrument unless Globals.AutoLoad is
            ' set. Outside an automatic load they therefore only take effect on a non-primary
            ' instance, whose getter still reports False.
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.AMP1_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Amp2 to Primary Field
    Public Property AMP2_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.AMP2_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.AMP2_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Bus1_Hi to Primary Field
    Public Property BUS1_Hi_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.BUS1_Hi_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.BUS1_Hi_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Bus2_Hi to Primary Field
    Public Property BUS2_Hi_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.BUS2_Hi_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.BUS2_Hi_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Bus1_Lo to Primary Field
    Public Property BUS1_Lo_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.BUS1_Lo_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.BUS1_Lo_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Bus2_Lo to Primary Field
    Public Property BUS2_Lo_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.BUS2_Lo_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.BUS2_Lo_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs REQ to Primary Field
    Public Property REQ_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.REQ_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.REQ_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Oil Pressure Lo to Primary field
    Public Property OILP_Lo_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.OILP_Lo_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.OILP_Lo_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Oil Pressure Hi to Primary field
    Public Property OILP_Hi_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.OILP_Hi_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.OILP_Hi_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Oil Temperature Lo to Primary Field
    Public Property OILT_Lo_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.OILT_Lo_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.OILT_Lo_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Oil Temperature High to Primary Field
    Public Property OILT_Hi_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.OILT_Hi_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.OILT_Hi_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Outside Air Temperature to Primary Field
    Public Property OAT_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.OAT_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.OAT_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Np to Primary Field
    Public Property Np_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.Np_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.Np_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Ng to Primary Field
    Public Property Ng_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.Ng_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.Ng_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs MIN to Primary Field
    Public Property MIN_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.MIN_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.MIN_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs MAP to Primary Field
    Public Property MAP_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.MAP_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.MAP_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs right level to Primary Field
    Public Property LVLR_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.LVLR_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.LVLR_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs left level to Primary Field
    Public Property LVLL_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.LVLL_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.LVLL_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs ITT to Primary Field
    Public Property ITT_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.ITT_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.ITT_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs USD to Primary Field
    Public Property USD_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg6 And Cfg6Bits.USD_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg6, Cfg6Bits.USD_Primary, Value)
        End Set
    End Property

    ' TORQ_Primary - PROPERTY READ/WRITE
    '  True/False response indicates whether or not this instrument outputs TORQ to Primary Field
    Public Property TORQ_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg6 And Cfg6Bits.TORQ_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg6, Cfg6Bits.TORQ_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs TIT2 to Primary Field
    Public Property TIT2_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg6 And Cfg6Bits.TIT2_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg6, Cfg6Bits.TIT2_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs TIT1 to Primary Field
    Public Property TIT1_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg6 And Cfg6Bits.TIT1_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg6, Cfg6Bits.TIT1_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs RPM to Primary Field
    Public Property RPM_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg6 And Cfg6Bits.RPM_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg6, Cfg6Bits.RPM_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Reserve fuel levels to Primary Field
    Public Property RES_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg6 And Cfg6Bits.RES_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg6, Cfg6Bits.RES_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether of not this instrument outputs Coolant Drop Temperature to Primary Field
    Public Property CDT_Primary() As Boolean
        Get
            ' CDT_Primary uses bit 0x40 of cfg4.
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.CDT_Primary) <> 0)
        End Get
        Set(ByVal value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.CDT_Primary, value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs CHT (temperature - not temperature difference) to Primary Field
    Public Property CHT_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.CHT_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.CHT_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs CLD to the Primary Field
    Public Property CLD_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.CLD_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.CLD_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs the CHT temperature difference to Primary Field
    Public Property DIF_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.DIF_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.DIF_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs EGT to Primary Field
    Public Property EGT_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            ' The EGT_Enabled setter reads this getter, so setting this bit on a primary instance
            ' blocks EGT channel changes outside an automatic load.
            Return ((cfg4 And Cfg4Bits.EGT_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.EGT_Primary, Value)
        End Set
    End Property

    ' FFLW_Primary - PROPERTY READ/WRITE
    '  True/False response indicates whether or not this instrument output fuel flow
    Public Property FFLW_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            ' Bit 0x800 of cfg4 (FF_Primary).
            Return ((cfg4 And Cfg4Bits.FF_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.FF_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Fuel Pressure High to Primary Field
    Public Property FP_HI_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.FP_Hi_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.FP_Hi_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs Fuel Pressure Low to Primary Field
    Public Property FP_LO_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.FP_Lo_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.FP_Lo_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs IAT to Primary Field
    Public Property IAT_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg4 And Cfg4Bits.IAT_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg4, Cfg4Bits.IAT_Primary, Value)
        End Set
    End Property

    '  True/False response indicates whether or not this instrument outputs fuel remaining (REM) to Primary Field
    Public Property REM_Primary() As Boolean
        Get
            If Not IsPrimary Then Return False
            Return ((cfg5 And Cfg5Bits.REM_Primary) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            If IsPrimary And Not Globals.AutoLoad Then Exit Property
            SetBitVal(cfg5, Cfg5Bits.REM_Primary, Value)
        End Set
    End Property

    Public Property TorqueInPSI() As Boolean
        Get
            ' The getter is not gated by IsPrimary, unlike the *_Primary properties.
            Return ((cfg7 And Cfg7Bits.TORQUE_IN_PSI) <> 0)
        End Get
        Set(ByVal Value As Boolean)
            ' Written only when the instance is not primary or Globals.AutoLoad is set, the same
            ' rule as the *_Primary setters.
            If Not (IsPrimary And Not Globals.AutoLoad) Then SetBitVal(cfg7, _
                                Cfg7Bits.TORQUE_IN_PSI, Value)
        End Set
    End Property

    Public ReadOnly Property IsPrimary() As Boolean
        Get
            ' Reads cfg7 on every call, so it follows later changes to cfg7.
            Return ((cfg7 And Cfg7Bits.PRIMARY_INSTRUMENT) <> 0)
        End Get
    End Property

    'End Region - "Properties valid in raw 112-byte config"

    Private m_pri_idx As Integer
    Private m_IsPrimary As Boolean = False

    ''' <summary>
    ''' Holds the word at offset 130, which is CfgArgs.CfgOptions.
    ''' </summary>
    Public Property AsBuiltOptions() As Integer
        Get
            Return m_OptionsSet
        End Get
        Set(ByVal Value As Integer)
            ' Accepted only during an automatic load and only when FullVersion is above 107832,
            ' for example 107833. Every accepted write raises CfgChanged, even with an unchanged
            ' value.
            If Globals.AutoLoad And FullVersion > 107832 Then
                m_OptionsSet = Value
                Me.Changed()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads the 16-bit word at Index + CFG_DATA_OFFSET by handing the two consecutive bytes, lower
    ''' address first, to Get16. An index past the end of the array yields 0 instead of an
    ''' exception.
    ''' </summary>
    Public Shared Function GetValue(ByRef Data() As Byte, ByVal Index As Integer) As Short
        Dim ptr = Index + CFG_DATA_OFFSET
        Try
            Return Get16(Data(ptr), Data(ptr + 1))
        Catch ex As Exception
            ' A failed read gives 0, which the scaled limits then also turn into 0.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Single-byte counterpart of GetValue; an out-of-range index yields 0.
    ''' </summary>
    Private Function GetByte(ByRef Data() As Byte, ByVal Index As Integer) As Byte
        Dim ptr = Index + CFG_DATA_OFFSET
        Try
            Return Data(ptr)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes the high byte of value at the offset and the low byte at the next address, dropping
    ''' bits above 15. For example 0x1234 becomes 0x12 then 0x34, and -2048 becomes 0xF8 then 0x00.
    ''' Out-of-range indices are ignored. value is ByRef but never changed, which is why the tmp
    ''' copies in ToBytes come back unchanged.
    ''' </summary>
    Public Shared Sub PutValue(ByRef value As Integer, ByRef data() As Byte, ByVal Index As Integer)
        Dim ptr = Index + CFG_DATA_OFFSET
        Try
            data(ptr) = CType((value >> 8) And &HFF, Byte)
            data(ptr + 1) = CType(value And &HFF, Byte)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the low 8 bits, so 300 (0x12C) is written as 0x2C; out-of-range indices are
    ''' ignored.
    ''' </summary>
    Private Sub PutByte(ByRef value As Integer, ByRef data() As Byte, ByVal Index As Integer)
        Try
            Dim ptr = Index + CFG_DATA_OFFSET
            data(ptr) = CType(value And &HFF, Byte)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads up to length bytes as characters and stops at the first zero byte; trailing spaces are
    ''' removed only when no zero byte is met. "N12" followed by five spaces becomes "N12", but "AB
    ''' " followed by a zero byte comes back as "AB " with its space.
    ''' </summary>
    Private Function GetString(ByRef Data() As Byte, ByVal index As Integer, _
                                ByVal length As Integer) As String
        Dim ReturnString As String = ""
        Dim i As Integer
        Dim ptr = index + CFG_DATA_OFFSET
        Try
            For i = 0 To length - 1
                ' This early Return skips the trimming below.
                If Data(ptr + i) = 0 Then Return ReturnString
                ReturnString = ReturnString & Chr(Data(ptr + i))
            Next
        Catch ex As Exception
            ' An index past the end of the array discards any partial text, and the empty string
            ' is returned.
            ReturnString = ""
        End Try
        Try
            ' Removes one trailing space per pass; an all-space field shrinks to one space and
            ' then becomes empty through the Else branch. An empty string makes Substring throw,
            ' and the Catch then leaves it empty.
            While ReturnString.Substring(ReturnString.Length - 1, 1) = " "
                If ReturnString.Length > 1 Then
                    ReturnString = ReturnString.Substring(0, ReturnString.Length - 1)
                Else
                    ReturnString = ""
                    Exit While
                End If
            End While
        Catch ex As Exception
        End Try
        Return ReturnString
    End Function

    ''' <summary>
    ''' Writes one byte per character for length bytes. When str is shorter than length, Substring
    ''' throws at the first missing character and the Catch fills the rest with spaces from that
    ''' position. "AB" with length 8 therefore gives A, B and six spaces, and a Nothing str gives
    ''' eight spaces.
    ''' </summary>
    Private Sub PutString(ByRef str As String, ByRef Data() As Byte, _
                                ByVal index As Integer, ByVal length As Integer)
        Dim i As Integer
        Dim ReturnString As String = ""
        Dim ptr = index + CFG_DATA_OFFSET
        Try
            For i = 0 To length - 1
                Data(ptr + i) = CType(Asc(str.Substring(i, 1)), Byte)
            Next
        Catch ex As Exception
            ' i still holds the position that failed, so the fill starts there rather than at the
            ' beginning.
            For i = i To length - 1
                Data(ptr + i) = 32
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Creates the left and right tables with zeroed entries so that ToString and ToBytes can use
    ''' every slot. lvl_mid stays empty, and CFG_DATA_OFFSET is not touched.
    ''' </summary>
    Sub New()
        Dim i As Int16
        For i = 0 To 4
            lvl_lft(i) = New f_lvl_struct
            lvl_rht(i) = New f_lvl_struct
        Next
    End Sub

    ''' <summary>
    ''' Decodes a full configuration image. Data must be exactly one of the three EDM9xx sizes.
    ''' Version and BuildNo only feed the version checks, while the layout follows the length.
    ''' </summary>
    Sub New(ByVal Data() As Byte, ByVal Version As Integer, ByVal BuildNo As Integer)
        Dim i As Integer
        EDMVersion = Version
        EDMBuildNo = BuildNo
        ' For example Version 107 and BuildNo 829 give 107829.
        FullVersion = (Version * 1000) + BuildNo

        ' The length alone decides the layout and EDM_Version. The offset must be set before the
        ' first GetValue below, since every read adds it.
        Select Case Data.Length
            Case EDM9xx.V105_NVDATA_SIZE
                ' V105 images use a 34-byte header and V106 or V107 images a 40-byte one. Because
                ' the field is Shared, this also changes the offset for all other instances.
                CFG_DATA_OFFSET = 34
                EDM_Version = 105
            Case EDM9xx.V106_NVDATA_SIZE
                CFG_DATA_OFFSET = 40
                EDM_Version = 106
            Case EDM9xx.V107_NVDATA_SIZE
                CFG_DATA_OFFSET = 40
                EDM_Version = 107

            Case Else
                ' Any other length aborts construction and leaves the shared offset as it was.
                Throw New System.Exception("CfgData.New: Bad data size")
        End Select

        m_IsPrimary = False
        ' The bit words are loaded first because FPTransducer, used below to scale fuel pressure,
        ' reads cfg1 and cfg3, and the scaling test also reads cfg2.
        cfg0 = GetValue(Data, CfgArgs.cfg0)
        cfg1 = GetValue(Data, CfgArgs.cfg1)
        cfg2 = GetValue(Data, CfgArgs.cfg2)
        cfg3 = GetValue(Data, CfgArgs.cfg3)
        ' Only images longer than V105 carry cfg4 to cfg7; for V105 data they keep 0.
        If Data.Length > EDM9xx.V105_NVDATA_SIZE Then
            cfg4 = GetValue(Data, 146)
            cfg5 = GetValue(Data, 148)
            cfg6 = GetValue(Data, 150)
            cfg7 = GetValue(Data, 152)
            ' Captured before the twin-bit clearing below, which does not touch the primary bit.
            m_IsPrimary = ((cfg7 And Cfg7Bits.PRIMARY_INSTRUMENT) <> 0)

            ' Prevent crash due to non-timely "Is Updating Twin"
            '   bit changes when making cofiguration changes to properties
            ' Bit 0 (True) is left, bit 1 (True) is right - indicates Twin Update
            ' is about to occur - should never be seen by this utility, but due to a
            ' firmware bug - upgraded in 107.829 this can occur between some version of
            ' 107.783 (bug rev date) and 107.829.  Just update cfg7 to clear those
            ' bits so the instrument does not reboot when updated.
            If ((cfg7 And &H1) <> 0) And ((cfg7 And &H2) <> 0) Then
                ' Both Twin Left and Twin Right bits set - clear them.
                If (cfg7 And Cfg7Bits.TWIN_LEFT) <> 0 Then SetBitVal(cfg7, Cfg7Bits.TWIN_LEFT, False)
                ' These SetBitVal calls raise CfgChanged, but no handler can be attached to this
                ' instance before its constructor returns.
                If (cfg7 And Cfg7Bits.TWIN_RIGHT) <> 0 Then SetBitVal(cfg7, Cfg7Bits.TWIN_RIGHT, False)
            End If
        End If

        ' The stored count is multiplied by 5, so a word of 24 gives 120.
        amp_lim = GetValue(Data, CfgArgs.amp_lim) * 5
        aux_tank = GetValue(Data, CfgArgs.aux_tank)
        ' Each half of the pair is one byte times 5, so bytes 24 and 30 give bat_lo 120 and bat_hi
        ' 150.
        bat_lo = GetByte(Data, CfgArgs.bat_lo_n_hi) * 5
        bat_hi = GetByte(Data, CfgArgs.bat_lo_n_hi + 1) * 5
        ' Goes through the setter, which keeps only the low two bits.
        carbfilt = GetValue(Data, CfgArgs.carbfilt)
        hi_cht = GetByte(Data, CfgArgs.cht_n_dif) * 5

        ' A byte of 50 gives egt_dif 500.
        egt_dif = GetByte(Data, CfgArgs.cht_n_dif + 1) * 10

        ' Selections 1 and 2 use 5 per count. Every other result, including 0 when fuel pressure
        ' is off, uses the version-dependent scale in Case Else.
        Select Case FPTransducer
            Case 1, 2
                fp_lo = GetByte(Data, CfgArgs.fp_lo_n_hi) * 5
                fp_hi = GetByte(Data, CfgArgs.fp_lo_n_hi + 1) * 5
            Case Else
                ' Version 1.08 Version changed min/max fuel pressure to be read
                '  as psi (1 psi per count instead of 5 psi per count - return to 
                '  1 psi per count for V1.08 software - verion 107.828
                If FullVersion < 107828 And (cfg2 And Cfg2Bits.Turbine_EDM) = 0 Then
                    ' For example, FullVersion 107827 on a non-turbine unit turns a stored byte of
                    ' 3 into 30.
                    fp_lo = GetByte(Data, CfgArgs.fp_lo_n_hi) * 10
                    fp_hi = GetByte(Data, CfgArgs.fp_lo_n_hi + 1) * 10
                Else
                    ' Turbine units, and builds from 107.828 on, take the byte as it is, so 3
                    ' stays 3.
                    fp_lo = GetByte(Data, CfgArgs.fp_lo_n_hi)
                    fp_hi = GetByte(Data, CfgArgs.fp_lo_n_hi + 1)
                End If
        End Select

        ' The reading and constant words from here on are taken raw, with no scale, unless a
        ' multiplier is shown; ToBytes writes them back the same way.
        fuelp_rdg = GetValue(Data, CfgArgs.fuelp_rdg)
        ' The setter masks to three bits, so a stored word of 9 loads as 1.
        gpscode = GetValue(Data, CfgArgs.gpscode)
        hp_c = GetValue(Data, CfgArgs.hp_c)
        kf1 = GetValue(Data, CfgArgs.kf1)
        amps1_rdg = GetValue(Data, CfgArgs.amps1_rdg)
        low_end = GetValue(Data, CfgArgs.low_end)
        ' A stored word of 15 gives low_rem 150.
        low_rem = GetValue(Data, CfgArgs.low_rem) * 10
        For i = 0 To 4
            ' Entry i starts 4 * i bytes after the table base, so entry 2 of the left table reads
            ' val at 0x2A and rdg at 0x2C.
            lvl_lft(i) = New f_lvl_struct(Data, CfgArgs.lvl_lft + (i * 4))
            lvl_rht(i) = New f_lvl_struct(Data, CfgArgs.lvl_rht + (i * 4))
        Next
        main_tank = GetValue(Data, CfgArgs.main_tank)
        map_lim = GetValue(Data, CfgArgs.map_lim) * 5
        map_rdg = GetValue(Data, CfgArgs.map_rdg)
        map_val = GetValue(Data, CfgArgs.map_val)
        ' The setter pads the text with underscores to eight characters and turns spaces into
        ' underscores, so "N12" is held as "N12_____". An empty text leaves the field Nothing,
        ' because the setter's comparison treats "" and Nothing as equal.
        tail_no = GetString(Data, CfgArgs.tail_no, 8)
        oat_adj = GetValue(Data, CfgArgs.oat_adj)
        ' The oil temperature bytes use 5 per count, while the oil pressure bytes below are taken
        ' as they are.
        oilt_lo = GetByte(Data, CfgArgs.oil_lo_n_hi) * 5
        oilt_hi = GetByte(Data, CfgArgs.oil_lo_n_hi + 1) * 5
        oilp_lo = GetByte(Data, CfgArgs.oilp_lo_n_hi)
        oilp_hi = GetByte(Data, CfgArgs.oilp_lo_n_hi + 1)
        oilp_rdg = GetValue(Data, CfgArgs.oilp_rdg)
        amps2_rdg = GetValue(Data, CfgArgs.amps2_rdg)
        orig_tit = GetValue(Data, CfgArgs.orig_tit)
        p5v_rdg = GetValue(Data, CfgArgs.p5v_rdg)
        eng_constant = GetValue(Data, CfgArgs.eng_constant)
        ' A stored word of 30 gives rectime 60. The three RPM words below are multiplied by 10, so
        ' 270 gives 2700.
        rectime = GetValue(Data, CfgArgs.rectime) * 2
        rpm_hi = GetValue(Data, CfgArgs.rpm_hi) * 10
        rpm_hobs = GetValue(Data, CfgArgs.rpm_hobs) * 10
        rpm_lim = GetValue(Data, CfgArgs.rpm_lim) * 10
        scanrate = GetValue(Data, CfgArgs.scanrate)
        hpwr_val = GetValue(Data, CfgArgs.hpwr_val)
        ' hi_tit is the first byte times 10 and hi_cld the second byte times 5, so bytes 165 and
        ' 12 give 1650 and 60.
        hi_tit = GetByte(Data, CfgArgs.tit_n_cld) * 10
        hi_cld = GetByte(Data, CfgArgs.tit_n_cld + 1) * 5
        ' The raw byte becomes the enum without a range check, so an unlisted byte value is kept
        ' as it is.
        fuel_sensor_type = CType(GetByte(Data, CfgArgs.typ_n_pts), FS_TYPE)
        fuel_sensor_pts = GetByte(Data, CfgArgs.typ_n_pts + 1)

        ' The setter accepts only 0 to 3, so a stored word outside that range leaves units_idx at
        ' its initial 0.
        units_idx = GetValue(Data, CfgArgs.units_idx)
        kf2 = GetValue(Data, CfgArgs.kf2)
        ' The later values are written straight to their backing fields, bypassing setter checks
        ' and events. In particular, ff_lo and ff_hi are loaded even though their setters require
        ' EDM_Version above 105.
        If Data.Length > EDM9xx.V105_NVDATA_SIZE Then
            ' GetString stops at a zero byte and trims trailing spaces, reversing the space
            ' padding that PutString adds.
            m_AC_TYPE = GetString(Data, CfgArgs.aircraft_type, 20)
            m_fuel_cfg_bits = GetByte(Data, CfgArgs.fuel_cfg_n_bal)                             ' Fuel Configuration bits
            m_fuel_bal_lim = GetByte(Data, CfgArgs.fuel_cfg_n_bal + 1)                          ' Fuel balance limit
            m_ff_lo = GetByte(Data, CfgArgs.ff_lo_n_hi)
            m_ff_hi = GetByte(Data, CfgArgs.ff_lo_n_hi + 1)
            m_amps_shunt = GetValue(Data, CfgArgs.amps_shunt)
            m_trq_lim = GetValue(Data, CfgArgs.trq_lim)
            m_itt_lim = GetValue(Data, CfgArgs.itt_lim_data)
            m_Ng_constant = GetValue(Data, CfgArgs.Ng_constant)
            m_Ng_hi_lim = GetValue(Data, CfgArgs.Ng_lim)
            m_n2_lim = GetValue(Data, CfgArgs.n2_lim)

            ' Version 107 data points...
            m_cdt_lim = GetValue(Data, CfgArgs.cdt_lim) * 5
            ' Both V107 limits are stored as counts of 5.
            m_map_low_lim = GetValue(Data, CfgArgs.map_low_lim) * 5
            m_Ng_lo_lim = GetValue(Data, CfgArgs.Ng_low_lim)
            m_Np_tachval = GetValue(Data, CfgArgs.np_tach_val)
            m_Np_100pct = GetValue(Data, CfgArgs.np_100_pct_val)
            ' One byte each for the left and right low-level alarms, at consecutive addresses.
            m_LVLL_lim = GetByte(Data, CfgArgs.flvl_lim_lr)
            m_LVLR_lim = GetByte(Data, CfgArgs.flvl_lim_lr + 1)
            LCD_Cfg = GetValue(Data, CfgArgs.LCD_Cfg)
            m_FuelCalState = CType(GetByte(Data, CfgArgs.FUEL_CAL), FUEL_CAL_STATE)
            ' Only images with FullVersion above 107832 carry a valid options word at offset 130
            ' (CfgArgs.CfgOptions); older images store 0.
            If FullVersion > 107832 Then
                m_OptionsSet = GetValue(Data, 130)
            Else
                m_OptionsSet = 0    ' Invalid data
            End If
        End If
        ' Zero LCD config word if automatic data load
        If Globals.AutoLoad Then
            ' Zeroing happens after the read above. Under Globals.AutoLoad every LCD option
            ' therefore starts cleared, and ToBytes writes 0 unless a property is set again.
            LCD_Cfg = 0
        End If

        ' Send this stuff to the debugging window
        Try
            ' DebugLevel bit &H400 selects the hex dump of the bit words.
            If (DebugLevel And &H400) <> 0 Then
                DbgOut("Config Bits:")
                DumpCfgBits("Cfg0: ", cfg0)
                DumpCfgBits("Cfg1: ", cfg1)
                DumpCfgBits("Cfg2: ", cfg2)
                DumpCfgBits("Cfg3: ", cfg3)
                DumpCfgBits("Cfg4: ", cfg4)
                DumpCfgBits("Cfg5: ", cfg5)
                DumpCfgBits("Cfg6: ", cfg6)
                DumpCfgBits("Cfg7: ", cfg7)
                DumpCfgBits("LCD_Cfg: ", LCD_Cfg)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the label and the value as at least four hex digits. 0x0610 gives "0610", while a
    ''' negative word such as -2048 gives "FFFFF800" because the full Integer is formatted.
    ''' </summary>
    Private Sub DumpCfgBits(ByVal label As String, ByVal bits As Integer)
        Try
            DbgOut(label & bits.ToString("X4"))
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Copies fromval unless it is 32767; for example a source of 100 replaces the current value,
    ''' while 32767 leaves it unchanged. Both arguments are ByRef, so fields of either instance can
    ''' be passed directly.
    ''' </summary>
    Private Sub LoadOfflineValue(ByRef myval As Integer, ByRef fromval As Integer)
        Try
            ' 0x7FFF (32767) is invalid value (essentially -1)
            If fromval <> 32767 Then myval = fromval
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the whole entry when the source has a non-zero reading. f_lvl_struct is a class, so
    ''' the slot then refers to the same object as the source, and later edits to one show in the
    ''' other. A Nothing source makes fromval.rdg throw, which the Catch swallows.
    ''' </summary>
    Private Sub LoadOfflineFuelData(ByRef myval As f_lvl_struct, ByRef fromval As f_lvl_struct)
        Try
            If fromval.rdg <> 0 Then myval = fromval
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the source text only when this instance has none (Nothing or empty), so text already
    ''' present here is kept rather than the offline copy.
    ''' </summary>
    Private Sub LoadOfflineString(ByRef mystr As String, ByRef fromstr As String)
        Try
            If mystr Is Nothing Then
                mystr = fromstr
            ElseIf mystr.Length = 0 Then
                mystr = fromstr
            End If
        Catch ex As Exception
            mystr = ""
        End Try
    End Sub

    ''' <summary>
    ''' Merges another instance into this one in three groups: bit words, limits, then fuel tables.
    ''' Values go to fields directly, so no CfgChanged is raised and the setters' masks and range
    ''' checks for carbfilt, gpscode and units_idx are not applied. EDM_Version, CFG_DATA_OFFSET and
    ''' AsBuiltOptions are not copied. A Nothing source fails at the first access and is only
    ''' logged.
    ''' </summary>
    Public Function LoadOfflineData(ByVal from As CfgData) As Boolean
        ' Load Options as a group
        Try
            DbgOut("Loading options configuration")
            ' Whole words are copied, so every flag in a word follows the source unless that word
            ' holds 32767.
            LoadOfflineValue(cfg0, from.cfg0)
            LoadOfflineValue(cfg1, from.cfg1)
            LoadOfflineValue(cfg2, from.cfg2)
            LoadOfflineValue(cfg3, from.cfg3)
            LoadOfflineValue(cfg4, from.cfg4)
            LoadOfflineValue(cfg5, from.cfg5)
            LoadOfflineValue(cfg6, from.cfg6)
            LoadOfflineValue(cfg7, from.cfg7)

            DbgOut("Loading alarm limits data")
            LoadOfflineValue(m_amp_lim, from.m_amp_lim)
            LoadOfflineValue(m_aux_tank, from.m_aux_tank)
            LoadOfflineValue(m_bat_lo, from.m_bat_lo)
            LoadOfflineValue(m_bat_hi, from.m_bat_hi)
            LoadOfflineValue(m_carbfilt, from.m_carbfilt)
            LoadOfflineValue(m_hi_cht, from.m_hi_cht)
            LoadOfflineValue(m_hi_cld, from.m_hi_cld)
            LoadOfflineValue(m_egt_dif, from.m_egt_dif)
            LoadOfflineValue(m_eng_constant, from.m_eng_constant)
            LoadOfflineValue(m_fp_lo, from.m_fp_lo)
            LoadOfflineValue(m_fp_hi, from.m_fp_hi)
            LoadOfflineValue(m_gpscode, from.m_gpscode)
            LoadOfflineValue(m_hp_c, from.m_hp_c)
            LoadOfflineValue(m_low_end, from.m_low_end)
            LoadOfflineValue(m_low_rem, from.m_low_rem)
            LoadOfflineValue(m_main_tank, from.m_main_tank)
            LoadOfflineValue(m_map_lim, from.m_map_lim)
            ' from.tail_no is read through its property, so the padded form is what gets copied.
            LoadOfflineString(Me.m_tail_no, from.tail_no)
            LoadOfflineValue(m_oat_adj, from.m_oat_adj)
            LoadOfflineValue(m_oilt_lo, from.m_oilt_lo)
            LoadOfflineValue(m_oilt_hi, from.m_oilt_hi)
            LoadOfflineValue(m_oilp_lo, from.m_oilp_lo)
            LoadOfflineValue(m_oilp_hi, from.m_oilp_hi)
            LoadOfflineValue(m_orig_tit, from.m_orig_tit)
            LoadOfflineValue(m_pri_idx, from.m_pri_idx)
            LoadOfflineValue(m_rectime, from.m_rectime)
            LoadOfflineValue(m_rpm_hi, from.m_rpm_hi)
            LoadOfflineValue(m_rpm_hobs, from.m_rpm_hobs)
            LoadOfflineValue(m_rpm_lim, from.m_rpm_lim)
            LoadOfflineValue(m_scanrate, from.m_scanrate)
            LoadOfflineValue(m_hpwr_val, from.m_hpwr_val)
            LoadOfflineValue(m_hi_tit, from.m_hi_tit)
            LoadOfflineValue(m_fs_type, from.m_fs_type)
            LoadOfflineValue(m_fs_pts, from.m_fs_pts)
            LoadOfflineValue(m_units_idx, from.m_units_idx)
            ' kf1 and kf2 are copied only when positive and below 0x7FFF, so a zero or negative
            ' source value leaves this instance's own constant in place.
            If from.m_kf1 > 0 And from.m_kf1 < &H7FFF Then LoadOfflineValue(m_kf1, from.m_kf1)
            If from.m_kf2 > 0 And from.m_kf2 < &H7FFF Then LoadOfflineValue(m_kf2, from.m_kf2)

            LoadOfflineString(m_AC_TYPE, from.AC_Type)
            LoadOfflineValue(m_fuel_cfg_bits, from.m_fuel_cfg_bits)
            LoadOfflineValue(m_fuel_bal_lim, from.m_fuel_bal_lim)
            LoadOfflineValue(m_ff_lo, from.m_ff_lo)
            LoadOfflineValue(m_ff_hi, from.m_ff_hi)
            LoadOfflineValue(m_amps_shunt, from.m_amps_shunt)
            LoadOfflineValue(m_trq_lim, from.m_trq_lim)
            LoadOfflineValue(m_Ng_constant, from.m_Ng_constant)
            LoadOfflineValue(m_Ng_hi_lim, from.m_Ng_hi_lim)
            LoadOfflineValue(m_n2_lim, from.m_n2_lim)
            LoadOfflineValue(m_itt_lim, from.m_itt_lim)
            LoadOfflineValue(m_map_val, from.m_map_val)
            LoadOfflineValue(m_cdt_lim, from.m_cdt_lim)
            LoadOfflineValue(m_map_low_lim, from.m_map_low_lim)
            LoadOfflineValue(m_Ng_lo_lim, from.m_Ng_lo_lim)
            LoadOfflineValue(m_Np_tachval, from.m_Np_tachval)
            LoadOfflineValue(m_Np_100pct, from.m_Np_100pct)
            LoadOfflineValue(m_LVLL_lim, from.m_LVLL_lim)
            LoadOfflineValue(m_LVLR_lim, from.m_LVLR_lim)
            ' LCD_Cfg is copied like the other words, so the zero the constructor set under
            ' Globals.AutoLoad is replaced by the source's value unless that value is 32767.
            LoadOfflineValue(LCD_Cfg, from.LCD_Cfg)
            ' Convert this value for loading 
            LoadOfflineValue(m_FuelCalState, from.m_FuelCalState)

            ' Finally, copy fuel data 
            DbgOut("Loading fuel system data")
            Dim i As Integer
            ' Each of the three tables is merged in its own Try, so a missing entry in one table
            ' does not stop the others.
            For i = 0 To 4
                Try
                    LoadOfflineFuelData(lvl_lft(i), from.lvl_lft(i))
                Catch ex As Exception
                End Try
                Try
                    LoadOfflineFuelData(lvl_rht(i), from.lvl_rht(i))
                Catch ex As Exception
                End Try
                Try
                    ' This instance's lvl_mid slots start as Nothing; after a copy they hold the
                    ' source objects.
                    LoadOfflineFuelData(lvl_mid(i), from.lvl_mid(i))
                Catch ex As Exception
                End Try
            Next

        Catch ex As Exception
            ' The failure is only logged, and no exception reaches the caller.
            DbgOut(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Writes every value back into data at the CfgArgs offsets plus CFG_DATA_OFFSET, dividing the
    ''' scaled limits by their factors, and returns the same array. data must be a Byte array of the
    ''' layout this instance was built from, since the later block is chosen from its length. On a
    ''' failure the remaining fields stay unwritten, a message box shows the error, and the partly
    ''' updated array is still returned.
    ''' </summary>
    Public Function ToBytes(ByVal data As Object) As Byte()
        Dim tmp As Integer
        Dim i As Integer
        Try
            ' Make sure J-Probes are disabled - not supported in this utility
            CHT_Type_J_Probe = False

            PutValue(cfg0, data, CfgArgs.cfg0)
            PutValue(cfg1, data, CfgArgs.cfg1)
            ' cfg2 already has CHT_Type_J_Probe cleared by the assignment above, which goes
            ' through SetBitVal and raises CfgChanged if the bit had been set.
            PutValue(cfg2, data, CfgArgs.cfg2)
            PutValue(cfg3, data, CfgArgs.cfg3)
            ' The division is floating point, and the conversion to Integer rounds to the nearest
            ' value with ties to even. amp_lim 12 therefore gives 2.4, written as 2, which loads
            ' back as 10.
            tmp = amp_lim / 5
            PutValue(tmp, data, CfgArgs.amp_lim)
            tmp = aux_tank
            PutValue(tmp, data, CfgArgs.aux_tank)
            ' PutValue never changes tmp, so this and the similar reassignments below leave the
            ' property unchanged and raise no event.
            aux_tank = tmp
            ' The quotient is converted to Integer for the ByRef parameter, so bat_lo 142 is
            ' written as 28 and loads back as 140.
            PutByte(bat_lo / 5, data, CfgArgs.bat_lo_n_hi)
            PutByte(bat_hi / 5, data, CfgArgs.bat_lo_n_hi + 1)
            tmp = carbfilt
            PutValue(tmp, data, CfgArgs.carbfilt)
            carbfilt = tmp
            PutByte(hi_cht / 5, data, CfgArgs.cht_n_dif)
            PutByte(egt_dif / 10, data, CfgArgs.cht_n_dif + 1)
            ' Selectors other than 1 and 2 (0 with fuel pressure off) use the same per-count scale
            ' as the constructor: 10 before 107828 on non-turbine units, otherwise 1. Selectors 1
            ' and 2 use 5 per count.
            If FPTransducer > 2 Or FPTransducer = 0 Then
                ' Same scale rule as the constructor: at 107827 on a non-turbine unit, fp_lo 30 is
                ' written as 3.
                If FullVersion < 107828 And (cfg2 And Cfg2Bits.Turbine_EDM) = 0 Then
                    PutByte(fp_lo / 10, data, CfgArgs.fp_lo_n_hi)
                    PutByte(fp_hi / 10, data, CfgArgs.fp_lo_n_hi + 1)
                Else
                    PutByte(fp_lo, data, CfgArgs.fp_lo_n_hi)
                    PutByte(fp_hi, data, CfgArgs.fp_lo_n_hi + 1)
                End If
            Else
                ' Selections 1 and 2 divide by 5, so fp_lo 25 is written as 5.
                PutByte(fp_lo / 5, data, CfgArgs.fp_lo_n_hi)
                PutByte(fp_hi / 5, data, CfgArgs.fp_lo_n_hi + 1)
            End If
            tmp = fuelp_rdg
            PutValue(tmp, data, CfgArgs.fuelp_rdg)
            fuelp_rdg = tmp
            tmp = gpscode
            PutValue(tmp, data, CfgArgs.gpscode)
            gpscode = tmp
            tmp = hp_c
            PutValue(tmp, data, CfgArgs.hp_c)
            hp_c = tmp
            tmp = kf1
            PutValue(tmp, data, CfgArgs.kf1)
            kf1 = tmp
            tmp = amps1_rdg
            PutValue(tmp, data, CfgArgs.amps1_rdg)
            amps1_rdg = tmp
            tmp = low_end
            PutValue(tmp, data, CfgArgs.low_end)
            low_end = tmp
            ' low_rem 150 is written as 15.
            tmp = low_rem / 10
            PutValue(tmp, data, CfgArgs.low_rem)
            For i = 0 To 4
                ' Each entry writes its own val and rdg, and a negative rdg goes out as 1. The
                ' slots must not be Nothing; both constructors fill them.
                lvl_lft(i).UpdateValue(data, CfgArgs.lvl_lft + (i * 4))
                lvl_rht(i).UpdateValue(data, CfgArgs.lvl_rht + (i * 4))
            Next
            tmp = main_tank
            PutValue(tmp, data, CfgArgs.main_tank)
            main_tank = tmp
            tmp = map_lim / 5
            PutValue(tmp, data, CfgArgs.map_lim)
            tmp = map_rdg
            PutValue(tmp, data, CfgArgs.map_rdg)
            map_rdg = tmp
            tmp = map_val
            PutValue(tmp, data, CfgArgs.map_val)
            map_val = tmp
            ' Writes exactly eight bytes. A padded tail number fits exactly, a longer one is cut
            ' to eight characters, and a Nothing one becomes eight spaces.
            PutString(tail_no, data, CfgArgs.tail_no, 8)
            tmp = oat_adj
            PutValue(tmp, data, CfgArgs.oat_adj)
            oat_adj = tmp
            PutByte(oilt_lo / 5, data, CfgArgs.oil_lo_n_hi)
            PutByte(oilt_hi / 5, data, CfgArgs.oil_lo_n_hi + 1)
            PutByte(oilp_lo, data, CfgArgs.oilp_lo_n_hi)
            PutByte(oilp_hi, data, CfgArgs.oilp_lo_n_hi + 1)
            tmp = oilp_rdg
            PutValue(tmp, data, CfgArgs.oilp_rdg)
            oilp_rdg = tmp
            tmp = amps2_rdg
            PutValue(tmp, data, CfgArgs.amps2_rdg)
            amps2_rdg = tmp
            tmp = orig_tit
            PutValue(tmp, data, CfgArgs.orig_tit)
            orig_tit = tmp
            tmp = p5v_rdg
            PutValue(tmp, data, CfgArgs.p5v_rdg)
            p5v_rdg = tmp
            tmp = eng_constant
            PutValue(tmp, data, CfgArgs.eng_constant)
            eng_constant = tmp
            ' rectime 60 is written as 30, and each RPM value below is divided by 10, so 2700
            ' becomes 270.
            tmp = rectime / 2
            PutValue(tmp, data, CfgArgs.rectime)
            tmp = rpm_hi / 10
            PutValue(tmp, data, CfgArgs.rpm_hi)
            tmp = rpm_hobs / 10
            PutValue(tmp, data, CfgArgs.rpm_hobs)
            tmp = rpm_lim / 10
            PutValue(tmp, data, CfgArgs.rpm_lim)
            tmp = scanrate
            PutValue(tmp, data, CfgArgs.scanrate)
            scanrate = tmp
            tmp = hpwr_val
            PutValue(tmp, data, CfgArgs.hpwr_val)
            hpwr_val = tmp
            ' Same one-byte pair as in the constructor: hi_tit 1650 goes out as 165 and hi_cld 60
            ' as 12.
            PutByte(hi_tit / 10, data, CfgArgs.tit_n_cld)
            PutByte(hi_cld / 5, data, CfgArgs.tit_n_cld + 1)
            ' The enum byte goes to the first byte of typ_n_pts and the point count to the second.
            PutByte(fuel_sensor_type, data, CfgArgs.typ_n_pts)
            PutByte(fuel_sensor_pts, data, CfgArgs.typ_n_pts + 1)
            tmp = units_idx
            PutValue(tmp, data, CfgArgs.units_idx)
            units_idx = tmp
            tmp = kf2
            PutValue(tmp, data, CfgArgs.kf2)
            kf2 = tmp

            ' The options word is written at offset 130 for every data length. After construction
            ' from an image at or below FullVersion 107832, m_OptionsSet is 0, so 0 is written.
            tmp = AsBuiltOptions
            PutValue(tmp, data, 130)
            ' Assigning back goes through the setter, which under Globals.AutoLoad with
            ' FullVersion above 107832 raises CfgChanged even though the value is the same.
            AsBuiltOptions = tmp

            ' Only images longer than V105 receive cfg4 to cfg7 and the later fields; the literal
            ' offsets 146 to 188 match the CfgArgs entries.
            If data.Length > EDM9xx.V105_NVDATA_SIZE Then
                PutValue(cfg4, data, 146)
                PutValue(cfg5, data, 148)
                PutValue(cfg6, data, 150)
                PutValue(cfg7, data, 152)
                ' The aircraft type is written as 20 bytes, space-padded when shorter and cut when
                ' longer.
                PutString(m_AC_TYPE, data, 154, 20)
                PutByte(m_fuel_cfg_bits, data, 174)
                PutByte(m_fuel_bal_lim, data, 175)
                PutByte(m_ff_lo, data, 176)
                PutByte(m_ff_hi, data, 177)
                PutValue(m_amps_shunt, data, 178)
                PutValue(m_trq_lim, data, 180)

                PutValue(m_Ng_constant, data, 182)
                PutValue(m_Ng_hi_lim, data, 184)
                PutValue(m_n2_lim, data, 186)
                PutValue(m_itt_lim, data, 188)
                ' The CDT and MAP low limits go back in counts of 5, so 350 is written as 70.
                tmp = m_cdt_lim / 5
                PutValue(tmp, data, CfgArgs.cdt_lim)
                tmp = m_map_low_lim / 5
                PutValue(tmp, data, CfgArgs.map_low_lim)
                PutValue(m_Ng_lo_lim, data, CfgArgs.Ng_low_lim)
                PutValue(m_Np_tachval, data, CfgArgs.np_tach_val)
                PutValue(m_Np_100pct, data, CfgArgs.np_100_pct_val)
                PutByte(m_LVLL_lim, data, CfgArgs.flvl_lim_lr)
                PutByte(m_LVLR_lim, data, CfgArgs.flvl_lim_lr + 1)
                PutValue(LCD_Cfg, data, CfgArgs.LCD_Cfg)
                ' The enum passes through an Integer so that PutByte can take it ByRef; it is
                ' written as one byte.
                tmp = m_FuelCalState
                PutByte(tmp, data, CfgArgs.FUEL_CAL)
                m_FuelCalState = tmp
            End If

            ' Send this stuff to the debugging window
            If (DebugLevel And &H400) <> 0 Then
                DbgOut("Saving cfg bits")
                DumpCfgBits("Cfg0: ", cfg0)
                DumpCfgBits("Cfg1: ", cfg1)
                DumpCfgBits("Cfg2: ", cfg2)
                DumpCfgBits("Cfg3: ", cfg3)
                DumpCfgBits("Cfg4: ", cfg4)
                DumpCfgBits("Cfg5: ", cfg5)
                DumpCfgBits("Cfg6: ", cfg6)
                DumpCfgBits("Cfg7: ", cfg7)
                DumpCfgBits("LCD_Cfg: ", LCD_Cfg)
            End If
        Catch ex As Exception
            ' Fields after the failing one are not written, and the array is still returned below.
            MsgBox("Error saving data: " & ex.ToString)
        End Try

        ToBytes = CType(data, Byte())
    End Function

    ''' <summary>
    ''' Lists each bit word in hex with its decoded flags, then every limit and table entry,
    ''' separated by carriage returns. The *_Primary lines read False on a non-primary instance
    ''' whatever the bits are, and the extended section appears only when EDM_Version is above 105.
    ''' </summary>
    Public Overrides Function ToString() As String
        ToString = ""
        ToString &= "Cfg0: " & cfg0.ToString("X4") & ControlChars.Cr
        ' The CHT and EGT lines call the indexed properties, whose Booleans concatenate as "True"
        ' or "False".
        ToString &= ControlChars.Tab & "CHT5_Enable = " & CHT_Enabled(5) & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT4_Enable = " & CHT_Enabled(4) & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT3_Enable = " & CHT_Enabled(3) & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT2_Enable = " & CHT_Enabled(2) & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT1_Enable = " & CHT_Enabled(1) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT9_Enable = " & EGT_Enabled(9) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT8_Enable = " & EGT_Enabled(8) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT7_Enable = " & EGT_Enabled(7) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT6_Enable = " & EGT_Enabled(6) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT5_Enable = " & EGT_Enabled(5) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT4_Enable = " & EGT_Enabled(4) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT3_Enable = " & EGT_Enabled(3) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT2_Enable = " & EGT_Enabled(2) & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT1_Enable = " & EGT_Enabled(1) & ControlChars.Cr
        ToString &= ControlChars.Tab & "AMP1_Enable = " & Me.Amp1_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Bat1_Enable = " & Me.Bat1_Enable & ControlChars.Cr
        ToString &= "Cfg1: " & cfg1.ToString("X4") & ControlChars.Cr
        ToString &= ControlChars.Tab & "FuelP_Enable = " & Me.FuelP_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "MAP_Enable = " & Me.MAP_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "OilP_Enable = " & Me.OilP_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT_Is_F = " & Me.EGT_Is_F & ControlChars.Cr
        ToString &= ControlChars.Tab & "FuelF_Enable = " & Me.FuelF_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "RPM_Enable = " & Me.RPM_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "OAT_Enable = " & Me.OAT_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "IAT_Enable = " & Me.IAT_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "CDT_Enable = " & Me.CDT_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "TIT2_Enable = " & Me.TIT2_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "TIT1_Enable = " & Me.TIT1_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "OilT_Enable = " & Me.OilT_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT9_Enable = " & Me.CHT_Enabled(9) & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT8_Enable = " & Me.CHT_Enabled(8) & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT7_Enable = " & Me.CHT_Enabled(7) & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT6_Enable = " & Me.CHT_Enabled(6) & ControlChars.Cr
        ToString &= "Cfg2: " & cfg2.ToString("X4") & ControlChars.Cr
        ToString &= ControlChars.Tab & "Cyls_For_RPM = " & Me.Cylinders_For_RPM & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT_Type_J_Probe = " & Me.CHT_Type_J_Probe & ControlChars.Cr
        ToString &= ControlChars.Tab & "Bat2_Enable = " & Me.Bat2_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Amp2_Enable = " & Me.Amp2_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "LVLL_Enable = " & Me.LVLL_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "LVLR_Enable = " & Me.LVLR_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Turbine_EDM = " & Me.Turbine_EDM & ControlChars.Cr
        ToString &= ControlChars.Tab & "Ng_Enable = " & Me.Ng_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Np_Enable = " & Me.Np_Enable & ControlChars.Cr
        ToString &= "Cfg3: " & cfg3.ToString("X4") & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT_In_Ones = " & Me.EGT_In_Ones & ControlChars.Cr
        ToString &= ControlChars.Tab & "OAT_Is_F = " & Me.OAT_Is_F & ControlChars.Cr
        ToString &= ControlChars.Tab & "ITT_Enable = " & Me.ITT_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Trip_Mode = " & Me.Trip_Fuel_Mode & ControlChars.Cr
        ToString &= ControlChars.Tab & "Carbureted = " & Me.Carbureted & ControlChars.Cr
        ToString &= ControlChars.Tab & "Amp2_Charge_Mode = " & Me.Amp2_Charge_Mode & ControlChars.Cr
        ToString &= ControlChars.Tab & "Torque_Enable = " & Me.Torque_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "LCD_enable = " & Me.LCD_enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "TELVERIA_Data_Enable = " & Me.TELVERIA_Datastream_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Differential_Fuel_Flow = " & Me.Differential_Fuel_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Diesel_Enable = " & Me.Diesel_Enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "Original_TIT = " & Me.Original_TIT & ControlChars.Cr
        ToString &= ControlChars.Tab & "FP_SEL1 = " & Me.FP_SEL1 & ControlChars.Cr
        ToString &= ControlChars.Tab & "Amp1_Charge_Mode = " & Me.Amp1_Charge_Mode & ControlChars.Cr
        ToString &= ControlChars.Tab & "FP_SEL0 = " & Me.FP_SEL0 & ControlChars.Cr
        ToString &= "Cfg4: " & cfg4.ToString("X4") & ControlChars.Cr
        ToString &= ControlChars.Tab & "AMP1_Primary = " & Me.AMP1_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "AMP2_Primary = " & Me.AMP2_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "BUS1_Hi_Primary = " & Me.BUS1_Hi_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "BUS1_Lo_Primary = " & Me.BUS1_Lo_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "BUS2_Hi_Primary = " & Me.BUS2_Hi_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "BUS2_Lo_Primary = " & Me.BUS2_Lo_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "CDT_Primary = " & Me.CDT_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "CHT_Primary = " & Me.CHT_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "CLD_Primary = " & Me.CLD_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "DIF_Primary = " & Me.DIF_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "EGT_Primary = " & Me.EGT_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "FF_Primary = " & Me.FFLW_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "FP_HI_Primary = " & Me.FP_HI_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "FP_LO_Primary = " & Me.FP_LO_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "IAT_Primary = " & Me.IAT_Primary & ControlChars.Cr
        ToString &= "Cfg5: " & cfg5.ToString("X4") & ControlChars.Cr
        ToString &= ControlChars.Tab & "ITT_Primary = " & Me.ITT_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "LVLL_Primary = " & Me.LVLL_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "LVLR_Primary = " & Me.LVLR_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "MAP_Primary = " & Me.MAP_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "MIN_Primary = " & Me.MIN_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "Ng_Primary = " & Me.Ng_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "Np_Primary = " & Me.Np_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "OAT_Primary = " & Me.OAT_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "OILT_Hi_Primary = " & Me.OILT_Hi_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "OILT_Lo_Primary = " & Me.OILT_Lo_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "OILP_Hi_Primary = " & Me.OILP_Hi_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "OILP_Lo_Primary = " & Me.OILP_Lo_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "REM_Primary = " & Me.REM_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "REQ_Primary = " & Me.REQ_Primary & ControlChars.Cr
        ToString &= "Cfg6: " & cfg6.ToString("X4") & ControlChars.Cr
        ToString &= ControlChars.Tab & "RES_Primary = " & Me.RES_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "RPM_Primary = " & Me.RPM_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "TIT1_Primary = " & Me.TIT1_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "TIT2_Primary = " & Me.TIT2_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "TORQ_Primary = " & Me.TORQ_Primary & ControlChars.Cr
        ToString &= ControlChars.Tab & "USD_Primary = " & Me.USD_Primary & ControlChars.Cr
        ToString &= "Cfg7: " & cfg7.ToString("X4") & ControlChars.Cr
        ToString &= ControlChars.Tab & "BLIND_ENABLE = " & Me.Blind_EDM_enable & ControlChars.Cr
        ToString &= ControlChars.Tab & "TORQUE_IN_PSI = " & Me.TorqueInPSI & ControlChars.Cr
        ' Shows IsPrimary, which also decides what every *_Primary line above printed.
        ToString &= ControlChars.Tab & "PRIMARY_INSTRUMENT = " & Me.IsPrimary & ControlChars.Cr

        ToString &= ControlChars.Tab & "TWIN LEFT = " & Me.TwinLeft & ControlChars.Cr
        ToString &= ControlChars.Tab & "TWIN RIGHT = " & Me.TwinRight & ControlChars.Cr
        ToString &= "amp_lim =  " & amp_lim & ControlChars.Cr
        ToString &= "aux_tank =  " & aux_tank & ControlChars.Cr
        ToString &= "bat_lo =  " & bat_lo & ControlChars.Cr
        ToString &= "bat_hi =  " & bat_hi & ControlChars.Cr
        ToString &= "carbfilt =  " & carbfilt & ControlChars.Cr
        ToString &= "hi_cht =  " & hi_cht & ControlChars.Cr
        ToString &= "egt_dif =  " & egt_dif & ControlChars.Cr
        ToString &= "fp_lo =  " & fp_lo & ControlChars.Cr
        ToString &= "fp_hi =  " & fp_hi & ControlChars.Cr
        ToString &= "fuelp_rdg =  " & fuelp_rdg & ControlChars.Cr
        ToString &= "gpscode =  " & gpscode & ControlChars.Cr
        ToString &= "hp_c =  " & hp_c & ControlChars.Cr
        ToString &= "kf1 =  " & kf1 & ControlChars.Cr
        ToString &= "amps1_rdg =  " & amps1_rdg & ControlChars.Cr
        ToString &= "low_end =  " & low_end & ControlChars.Cr
        ToString &= "low_rem =  " & low_rem & ControlChars.Cr
        Dim n As Integer
        For n = 0 To 4
            ' Every slot must hold an entry, which both constructors provide.
            ToString &= "lvl_lft(" & n & "): " & lvl_lft(n).ToString & ControlChars.Cr
        Next
        For n = 0 To 4
            ToString &= "lvl_rht(" & n & "): " & lvl_rht(n).ToString & ControlChars.Cr
        Next
        ToString &= "main_tank =  " & main_tank & ControlChars.Cr
        ToString &= "map_lim =  " & map_lim & ControlChars.Cr
        ToString &= "map_rdg =  " & map_rdg & ControlChars.Cr
        ToString &= "map_val =  " & map_val & ControlChars.Cr
        ToString &= "oat_adj =  " & oat_adj & ControlChars.Cr
        ToString &= "oilt_lo =  " & oilt_lo & ControlChars.Cr
        ToString &= "oilt_hi =  " & oilt_hi & ControlChars.Cr
        ToString &= "oilp_lo =  " & oilp_lo & ControlChars.Cr
        ToString &= "oilp_hi =  " & oilp_hi & ControlChars.Cr
        ToString &= "oilp_rdg =  " & oilp_rdg & ControlChars.Cr
        ToString &= "orig_tit =  " & orig_tit & ControlChars.Cr
        ToString &= "p5v_rdg =  " & p5v_rdg & ControlChars.Cr
        ToString &= "eng_constant =  " & eng_constant & ControlChars.Cr
        ToString &= "rectime =  " & rectime & ControlChars.Cr
        ToString &= "rpm_hi =  " & rpm_hi & ControlChars.Cr
        ToString &= "rpm_hobs =  " & rpm_hobs & ControlChars.Cr
        ToString &= "rpm_lim =  " & rpm_lim & ControlChars.Cr
        ToString &= "scanrate =  " & scanrate & ControlChars.Cr
        ToString &= "hpwr_val =  " & hpwr_val & ControlChars.Cr
        ToString &= "hi_tit =  " & hi_tit & ControlChars.Cr
        ToString &= "hi_cld =  " & hi_cld & ControlChars.Cr
        ToString &= "fuel_sensor_type =  " & fuel_sensor_type.ToString() & ControlChars.Cr
        ToString &= "fuel_sensor_pts =  " & fuel_sensor_pts & ControlChars.Cr
        ToString &= "units_idx =  " & units_idx & ControlChars.Cr
        ToString &= "kf2 =  " & kf2 & ControlChars.Cr
        ' The cfg4 to cfg7 words are printed again here in plain hex, after their decoded sections
        ' above.
        If EDM_Version > 105 Then
            ToString &= "Cfg4: " & cfg4.ToString("X4") & ControlChars.Cr
            ToString &= "Cfg5: " & cfg5.ToString("X4") & ControlChars.Cr
            ToString &= "Cfg6: " & cfg6.ToString("X4") & ControlChars.Cr
            ToString &= "Cfg7: " & cfg7.ToString("X4") & ControlChars.Cr
            ToString &= "A/C Type = " & m_AC_TYPE & ControlChars.Cr
            ToString &= "fuel_cfg_bits = " & m_fuel_cfg_bits & ControlChars.Cr
            ToString &= "fuel_bal_lim = " & m_fuel_bal_lim & ControlChars.Cr
            ToString &= "ff_lo = " & m_ff_lo & ControlChars.Cr
            ToString &= "ff_hi = " & m_ff_hi & ControlChars.Cr
            ToString &= "amps_shunt = " & m_amps_shunt & ControlChars.Cr
            ToString &= "trq_lim = " & m_trq_lim & ControlChars.Cr
            ToString &= "Ng_constant = " & m_Ng_constant & ControlChars.Cr
            ' m_Ng_hi_lim is labelled n1_hi_lim here, and m_Ng_lo_lim is printed twice below, as
            ' n1_lo_lim and as Ng_lo_lim.
            ToString &= "n1_hi_lim = " & m_Ng_hi_lim & ControlChars.Cr
            ToString &= "n2_lim = " & m_n2_lim & ControlChars.Cr
            ToString &= "itt_lim = " & m_itt_lim & ControlChars.Cr
            ToString &= "cdt_lim = " & m_cdt_lim & ControlChars.Cr
            ToString &= "map_low_lim = " & m_map_low_lim & ControlChars.Cr
            ToString &= "n1_lo_lim = " & m_Ng_lo_lim & ControlChars.Cr
            ToString &= "Ng_lo_lim = " & m_Ng_lo_lim & ControlChars.Cr
            ToString &= "Np_tachval = " & m_Np_tachval & ControlChars.Cr
            ToString &= "Np_100pct = " & m_Np_100pct & ControlChars.Cr
            ToString &= "LVLL_lim = " & m_LVLL_lim & ControlChars.Cr
            ToString &= "LVLR_lim = " & m_LVLR_lim & ControlChars.Cr
            ToString &= "LCD_Cfg = " & LCD_Cfg.ToString("X4") & ControlChars.Cr
            ToString &= "FuelCalState = " & m_FuelCalState.ToString() & ControlChars.Cr
        End If

    End Function
End Class
