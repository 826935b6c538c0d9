' Holds the program-wide state and lookup tables for an impedance instrument controller: the
' shared Communication object, the current measurement and sweep settings, the sweep results, and
' string tables that turn enum values into command text, labels and units. Most tables are
' parallel arrays indexed by an enum value. For example, PARAMETER.Z indexes paracmd,
' paralabel_All and the unitStr arrays alike, so reordering an enum or a table on its own breaks
' the match. The Model global selects which status codes, parameter lists and labels apply.
' ConvertMeasureValue reads Model and mode directly, so both must be set before readings are
' converted. CheckCommandErr needs Communication assigned first, while the rounding helpers and
' ConvertExp depend on nothing else.
Option Strict Off
Option Explicit On 
Imports Microsoft.Win32


''' <summary>
''' As a VB Module, every member is shared and reachable unqualified from any file in the project,
''' so these fields act as one global state with no locking of their own.
''' </summary>
Module Variable

    ''' <summary>
    ''' Nothing until a concrete Communication_Base is assigned. CheckCommandErr calls it without a
    ''' check, so calling that function first raises a NullReferenceException.
    ''' </summary>
    Public Communication As Communication_Base = Nothing

    '通信タイムアウト設定
    Public Const TimeoutDefault As Long = 5000 '通常５秒
    ''' <summary>
    ''' The neighbouring comments put these timeouts in milliseconds (5000 is five seconds, 180000
    ''' is three minutes), so this value is roughly 11.6 days and in practice unbounded.
    ''' </summary>
    Public Const TimeoutForever As Long = 999999999
    Public Const TimeoutLonger As Long = 180000 '３分

    Public flag_measure As Boolean = False      '測定中のフラグ
    Public FlagStopSendReceive As Boolean = False
    Public commtime As Boolean = False

    '********************************************
    '共通定数
    '********************************************
    Public Const DEG2RAD As Double = 0.017453292519943295     'deg→rad変換
    ''' <summary>
    ''' DEG2RAD is pi/180 and RAD2DEG is its reciprocal 180/pi. Multiply degrees by DEG2RAD, so 90 *
    ''' DEG2RAD is about 1.5708.
    ''' </summary>
    Public Const RAD2DEG As Double = 57.29577951308232        'rad→deg変換

    Public Const NI_NI4882 As String = "C:\Program Files\National Instruments\NI-488.2"

    '測定ステータス
    Public Const NOMEAS As String = "1"
    ''' <summary>
    ''' ConvertMeasureValue compares these status codes as exact strings, so the status text must
    ''' arrive trimmed; " 0" or "07" falls to Case Else. This set applies to every model outside 0
    ''' to 4.
    ''' </summary>
    Public Const NO_ERR As String = "0"
    Public Const REFERR As String = "2"
    Public Const TPCERR As String = "18"
    Public Const DSPOUT As String = "3"
    Public Const LEVERR As String = "4"
    Public Const HIZERR As String = "5"
    Public Const OFLERR As String = "7"
    Public Const UFLERR As String = "-7"
    Public Const HBCERR As String = "12"
    Public Const LBCERR As String = "13"
    Public Const BBCERR As String = "14"
    Public Const HACERR As String = "15"
    Public Const LACERR As String = "16"
    Public Const BACERR As String = "17"
    Public Const CURERR As String = "19"
    Public Const SPLERR As String = "9"

    'im758x 測定ステータス
    Public Const IM758X_NOMEAS As String = "1"
    ''' <summary>
    ''' These codes are used only when Model is 0 to 4. Codes "0" and "1" mean the same as in the
    ''' general set, but the other numbers differ: "9" is display-out here and SAMPLE ERR there. The
    ''' table must therefore follow Model.
    ''' </summary>
    Public Const IM758X_NO_ERR As String = "0"
    Public Const IM758X_REFERR As String = "10"
    Public Const IM758X_DSPOUT As String = "9"
    Public Const IM758X_HIZERR As String = "8"
    Public Const IM758X_CNTERR As String = "5"
    Public Const IM758X_LEVERR As String = "4"
    Public Const IM758X_UNCERR As String = "3"
    Public Const IM758X_MEAERR As String = "2"

    ''' <summary>
    ''' These are the raw values behind _ONOFF and _OFFON and the indexes into onoffStr, so changing
    ''' them renumbers both enums.
    ''' </summary>
    Public Const _OFF As Integer = 0
    Public Const _ON As Integer = 1

    '********************************************
    '列挙型
    '********************************************
    '測定モデル
    Enum _MODEL
        ''' <summary>
        ''' The Model global holds these values as an Integer. ConvertMeasureValue and IsACDC
        ''' compare Model with literals (0 To 4 for the first five, 5, 9), so members must keep this
        ''' order; adding one before OHTER shifts every later value.
        ''' </summary>
        IM7580A
        IM7581
        IM7583
        IM7585
        IM7587
        IM3570
        IM3523
        IM3533
        IM353301
        IM3536
        IM3590
        OHTER
        ' Aliases used by Variable_lib.vb (same values as above)
        ZC7_IM7580A = IM7580A
        ''' <summary>
        ''' Each alias equals its original member, so either name matches the same Model value.
        ''' </summary>
        ZC7_IM7581 = IM7581
        ZC7_IM7583 = IM7583
        ZC7_IM7585 = IM7585
        ZC7_IM7587 = IM7587
        ZC_IM3570 = IM3570
        BT_IM3523 = IM3523
        ZC_IM3533 = IM3533
        ZC_IM353301 = IM353301
        LC_IM3536 = IM3536
        ZC_IM3590 = IM3590
        NONE = OHTER
    End Enum
    '動作モード
    Enum _MODE
        ''' <summary>
        ''' The mode global holds these values, and modeStr lists the same three names in the same
        ''' order, so modeStr(mode) gives the text. ConvertMeasureValue tests TRANSFORMER for its
        ''' display-out handling.
        ''' </summary>
        LCR
        ANALYZER
        TRANSFORMER
        ' Aliases: Variable_lib DCR = analyzer (paralabel_Ana_*), ANA = transformer (paralabel_Trans, :TRANS:PAR)
        DCR = ANALYZER
        ANA = TRANSFORMER
    End Enum
    '測定レベル
    Enum _LEVEL
        ''' <summary>
        ''' This is the level index for models other than 0 to 4. levelStr, levelunitStr and
        ''' limitunitStr follow the same 0 to 2 order, so CC (2) gives "CC", level unit "A" and
        ''' limit unit "V".
        ''' </summary>
        V = 0
        CV
        CC
        ' Aliases used by Variable_lib.vb
        VOLT = V
        CVOLT = CV
        CCURR = CC
    End Enum
    '測定レベル
    Enum _LEVEL_IM758X
        ''' <summary>
        ''' For models 0 to 4 the same slots 0 to 2 mean power, voltage and current, so what the
        ''' level global means depends on Model.
        ''' </summary>
        P = 0
        V
        I
    End Enum
    '測定スピード
    Enum _SPEED
        ''' <summary>
        ''' This is an index into speedStr; SLOW2 = 3 gives "SLOW2".
        ''' </summary>
        FAST = 0
        MED
        SLOW
        SLOW2
        ' Alias used by Variable_lib.vb (speedStr(3) = SLOW2)
        SLOWEST = SLOW2
    End Enum
    'パラメータ
    Enum PARAMETER
        ''' <summary>
        ''' The values index paralabel_All, paracmd and the 22-entry unitStr arrays. For example, DC
        ''' = 15 gives label "Rdc", command "RDC" and unit "Ω", and the last member DIF = 21 lines
        ''' up with label and command "L".
        ''' </summary>
        OFF = 0
        Z
        Y
        PH
        RS
        RP
        CS
        CP
        D
        G
        X
        LS
        LP
        Q
        B
        DC
        T
        S
        E
        N
        M
        DIF
    End Enum
    Enum PARAMETER_IM3536
        ''' <summary>
        ''' This matches PARAMETER up to DC (15), then S and E take 16 and 17, where PARAMETER has T
        ''' and S. The IM3536 tables follow this numbering, which is why ConvertMeasureValue skips
        ''' its slot-16 special case when Model is 9.
        ''' </summary>
        OFF = 0
        Z
        Y
        PH
        RS
        RP
        CS
        CP
        D
        G
        X
        LS
        LP
        Q
        B
        DC
        S
        E
    End Enum
    Enum PARAMETER_IM758X
        ''' <summary>
        ''' This is the same as PARAMETER up to B (14). V = 15 and I = 16 take the places of DC and
        ''' T, matching paracmd_IM758X and the IM758X unit tables ("V", "A").
        ''' </summary>
        OFF = 0
        Z
        Y
        PH
        RS
        RP
        CS
        CP
        D
        G
        X
        LS
        LP
        Q
        B
        V
        I
    End Enum
    '測定範囲
    Enum _RANGE_R_IM3570
        ''' <summary>
        ''' This is an index into rangeStr_*_IM3570 and rangecmd, with 12 entries; R_1K = 4 gives
        ''' "1kΩ" and command "5".
        ''' </summary>
        R_DP1 = 0
        R_1
        R_10
        R_300
        R_1K
        R_3K
        R_10K
        R_30K
        R_100K
        R_1M
        R_10M
        R_100M
    End Enum
    Enum _RANGE_R_IM3523S
        ''' <summary>
        ''' This list has 10 entries. From R_100 on, the values differ from the IM3570 enum (R_10K
        ''' is 5 here but 6 there), so a range number from one model is not valid for the other.
        ''' </summary>
        R_DP1 = 0
        R_1
        R_10
        R_100
        R_1K
        R_10K
        R_100K
        R_1M
        R_10M
        R_100M
    End Enum
    'レンジモード
    Enum _RANGE
        ''' <summary>
        ''' This is an index into range_autoStr.
        ''' </summary>
        HOLD = 0
        AUTO
    End Enum
    Enum _SEPARATOR
        COMMA
        SEMICOLON
    End Enum
    '±誤差種類
    Enum ACCUR_PARAMETER
        Z_PH = 0
        CS_D = 1
        CP_D = 2
        LS_Q = 3
        LP_Q = 4
        RDC = 5
    End Enum
    'AC/DC測定種類
    Enum AC_DC
        ''' <summary>
        ''' IsACDC returns one of these values; OFF = 3 is also its starting value.
        ''' </summary>
        AC = 0
        DC = 1
        ACDC = 2
        OFF = 3
    End Enum
    '主電源設定
    Enum _LINE_FREQ
        ''' <summary>
        ''' This is an index into both LineFreqStr and LineFreqCmdStr.
        ''' </summary>
        HZ_50 = 0
        HZ_60
    End Enum
    'パネル種類
    Enum _PANELTYPE
        ''' <summary>
        ''' This is an index into paneltypeStr.
        ''' </summary>
        OFF = 0
        ALL
        HARDWARE
        ADJUST
    End Enum
    'スイープパラメータ選択
    Enum _SWEEPPARA
        PARA1 = 0
        PARA2
        PARA3
        PARA4
        ''' <summary>
        ''' The hex literal &amp;HFFFFFFFF is an Integer in VB, so this member equals -1, outside
        ''' the 0 to 3 range of PARA1 to PARA4.
        ''' </summary>
        POINT = &HFFFFFFFF
    End Enum
    'スイープメイン選択
    Enum _SWEEP_MAIN
        ''' <summary>
        ''' This is an index into sweepmainStr and sweepmainunitStr. DCBIAS = 4 has no entry in
        ''' sweepmainStr_IM3570, which stops at index 3.
        ''' </summary>
        FREQ = 0
        V
        CV
        CC
        DCBIAS
    End Enum
    Enum LCR_SWEEP_MODE
        ''' <summary>
        ''' These are the first four values of _SWEEP_MAIN without DCBIAS.
        ''' </summary>
        FREQ = 0
        V
        CV
        CC
    End Enum
    'im758x
    Enum _SWEEP_MAIN_IM758X
        ''' <summary>
        ''' This is an index into sweepmainStr_IM758X and sweepmainunitStr_IM758X, so P = 1 gives
        ''' "POWER" with unit "dBm".
        ''' </summary>
        FREQ = 0
        P
        V
        I
    End Enum
    Enum LCR_SWEEP_MODE_IM758X
        FREQ = 0
        P
        V
        I
    End Enum
    'スイープトリガモード選択
    Enum _SWEEPTRIG
        ''' <summary>
        ''' This is an index into sweeptrigStr; SSTEP = 2 gives "STEP".
        ''' </summary>
        SEQUENTIAL = 0
        REPEAT
        SSTEP
        ' Aliases used by Variable_lib.vb (GetSweepTrig: sweeptrigStr(0)=SINGLE, (1)=CYCLE, (2)=MINISINGLE)
        [SINGLE] = SEQUENTIAL
        ''' <summary>
        ''' The brackets on [SINGLE], and on [STEP] below, escape VB keywords so they can be used as
        ''' member names.
        ''' </summary>
        CYCLE = REPEAT
        MINISINGLE = SSTEP
    End Enum

    Enum _SWEEPDRAW
        ''' <summary>
        ''' This is an index into sweepdrawStr.
        ''' </summary>
        REAL = 0
        AFTER
        ' Aliases used by Variable_lib.vb (GetDraw: sweepdrawStr(0)=CONT, (1)=STEP)
        CONT = REAL
        [STEP] = AFTER
    End Enum
    '分割スイープ種類
    Enum _SEGMENT_SWEEP
        ''' <summary>
        ''' This is an index into segmentsweepStr. The leading underscores keep these members apart
        ''' from the module constants _OFF and _ON in name.
        ''' </summary>
        _OFF = 0
        _ON
        _INTERVAL
    End Enum
    '指数表現の設定
    Enum _DECIMAL_SYMBOL
        PERIOD
        COMMA
    End Enum
    'ログ・リニア
    Enum LOG_LIN
        LOG = 0
        LINEAR
    End Enum
    '測定器I/F種類
    Enum _IF
        ''' <summary>
        ''' This is an index into ifStr; DLAN = 3 gives "LAN".
        ''' </summary>
        RS232
        GPIB
        USB
        DLAN
    End Enum
    'ファイル種類
    Enum FILETYPE
        BMP
        JPEG
        GIF
        PNG
    End Enum
    'データフォーマット
    Enum _DATAFORMAT
        ''' <summary>
        ''' This is an index into dataformatStr.
        ''' </summary>
        ASCII
        REAL
    End Enum
    'Output Data Mode
    Enum OUTPUT_MODE
        EXCEL_new
        EXCEL
        CSV
    End Enum
    ''' <summary>
    ''' The first four values line up with the numbered field groups of STRUCTURE_SWEEP, so mode n
    ''' uses the sweep(n+1) fields. CUSTOM = 4 has no group there.
    ''' </summary>
    Enum _SWEEPNOMMODE
        START_STOP
        CENTER_SPAN
        START_STEP
        [INTERVAL]
        CUSTOM
    End Enum
    Enum _TRIG_NO
        TRIG_1
        TRIG_2
    End Enum
    Enum ESR
        ''' <summary>
        ''' These are the bit weights of the IEEE 488.2 Standard Event Status Register, and the S
        ''' suffix makes each a Short literal. CheckCommandErr masks CME, EXE and DDE together:
        ''' &amp;H20 + &amp;H10 + &amp;H8 = &amp;H38.
        ''' </summary>
        PON = &H80S
        URQ = &H40S
        CME = &H20S
        EXE = &H10S
        DDE = &H8S
        QYE = &H4S
        RQC = &H2S
        OPC = &H1S
    End Enum

    Enum _TRIG
        ''' <summary>
        ''' This is an index into trigStr.
        ''' </summary>
        [INT]
        [EXT]
    End Enum
    '共通変数
    Public defaultlang As String
    Public aplilang As String
    ''' <summary>
    ''' Holds a _MODEL value as an Integer. Every model-dependent branch in this module reads it.
    ''' </summary>
    Public Model As Integer    '測定機種
    Public mode As Integer         'LCR or Ana
    Public freq As Double          '測定周波数
    ''' <summary>
    ''' How this is read depends on Model: it holds _LEVEL for most models and _LEVEL_IM758X for
    ''' models 0 to 4.
    ''' </summary>
    Public level As Integer      '測定レベル
    ''' <summary>
    ''' Each level kind has its own stored value, and the level index selects which one applies.
    ''' </summary>
    Public level_v As Single         '測定レベル(V)
    Public level_cv As Single        '測定レベル(CV)
    Public level_cc As Single        '測定レベル(CC)
    Public level_p As Single         '測定レベル(P)
    Public level_i As Single         '測定レベル(I)
    Public limit As Integer      '測定リミットON/OFF
    Public limit_v As Single         '測定リミット電圧
    Public limit_i As Single         '測定リミット電流
    ''' <summary>
    ''' Holds 0 or 1 as in _RANGE and _ONOFF, giving "HOLD" or "AUTO" through range_autoStr.
    ''' </summary>
    Public range_auto As Integer     '測定レンジオート
    Public range As Integer          '測定レンジ
    Public lo0 As Integer        'レンジオート下限
    Public trig As Integer          '測定トリガ
    Public speed As Integer         '測定スピード
    Public wave As Integer
    Public ave_num As Integer        '加算回数
    Public trig_delay_time As Single        'トリガディレイ時間

    'DC測定モード
    Public dc_bias As Integer
    Public dc_bias_level As Single
    Public trig_sync As Integer
    Public trig_sync_time As Single

    ''' <summary>
    ''' The _dc fields mirror the AC settings above for the DC measurement mode and use the same
    ''' enums and tables.
    ''' </summary>
    Public level_dc As Integer           '測定レベル
    Public level_v_dc As Single         '測定レベル(V)
    Public level_cv_dc As Single         '測定レベル(CV)
    Public level_cc_dc As Single         '測定レベル(CC)
    Public limit_dc As Integer           '測定リミットON/OFF
    Public limit_v_dc As Single         '測定リミット電圧
    Public limit_i_dc As Single         '測定リミット電流
    Public range_auto_dc As Integer     '測定レンジオート
    Public range_dc As Integer          '測定レンジ
    Public lo0_dc As Integer            'レンジオート下限
    Public speed_dc As Integer          '測定スピード
    Public ave_num_dc As Integer        '加算回数
    Public trig_delay_time_dc As Single        'トリガディレイ時間
    Public meas_offset_dc As Integer
    Public dc_delay_time_dc As Single
    Public adj_delay_time_dc As Single
    Public line_freq_dc As Integer
    Public temp_dc As Integer
    Public temp_base_dc As Single
    Public temp_coe_dc As Integer

    '測定パラメータ
    Public para(3) As Integer

    'im758x スイープデータ
    Public Sweep_IM758X(3) As STRUCTURE_SWEEP

    '測定データ変換用パラメータ
    Public dataformatStr() As String = {"ASCII", "REAL"}
    ''' <summary>
    ''' This is indexed by _MODE in the same order.
    ''' </summary>
    Public modeStr() As String = {"LCR", "ANALYZER", "TRANSFORMER"}

    ''' <summary>
    ''' The 22 entries are indexed by PARAMETER. The _JP and _US versions differ only in symbols
    ''' ("Ω" against "ohm"), and the unitStr2 versions add parentheses. Dimensionless D, Q and N
    ''' have empty entries.
    ''' </summary>
    Public unitStr_JP() As String = {"", "Ω", "S", "°", "Ω", "Ω", "F", "F", _
       "", "S", "Ω", "H", "H", "", "S", "Ω", "℃", "S/m", "F/m", _
       "", "H", "H"}

    Public unitStr_US() As String = {"", "ohm", "S", "deg", "ohm", "ohm", "F", "F", _
       "", "S", "ohm", "H", "H", "", "S", "ohm", "deg C", "S/m", "F/m", _
       "", "H", "H"}

    Public unitStr2_JP() As String = {"", "(Ω)", "(S)", "(°)", "(Ω)", "(Ω)", "(F)", "(F)", _
       "", "(S)", "(Ω)", "(H)", "(H)", "", "(S)", "(Ω)", "(℃)", "(S/m)", "(F/m)", _
       "", "(H)", "(H)"}
    Public unitStr2_US() As String = {"", "(ohm)", "(S)", "(deg)", "(ohm)", "(ohm)", "(F)", "(F)", _
       "", "(S)", "(ohm)", "(H)", "(H)", "", "(S)", "(ohm)", "(deg C)", "(S/m)", "(F/m)", _
       "", "(H)", "(H)"}

    ''' <summary>
    ''' These 18 entries are indexed by PARAMETER_IM3536, so "S/m" and "F/m" sit at 16 and 17
    ''' instead of 17 and 18.
    ''' </summary>
    Public unitStr_IM3536_JP() As String = {"", "Ω", "S", "°", "Ω", "Ω", "F", "F", _
       "", "S", "Ω", "H", "H", "", "S", "Ω", "S/m", "F/m"}
    Public unitStr_IM3536_US() As String = {"", "ohm", "S", "deg", "ohm", "ohm", "F", "F", _
       "", "S", "ohm", "H", "H", "", "S", "ohm", "S/m", "F/m"}

    Public unitStr2_IM3536_JP() As String = {"", "(Ω)", "(S)", "(°)", "(Ω)", "(Ω)", "(F)", "(F)", _
       "", "(S)", "(Ω)", "(H)", "(H)", "", "(S)", "(Ω)", "(S/m)", "(F/m)"}
    Public unitStr2_IM3536_US() As String = {"", "(ohm)", "(S)", "(deg)", "(ohm)", "(ohm)", "(F)", "(F)", _
       "", "(S)", "(ohm)", "(H)", "(H)", "", "(S)", "(ohm)", "(S/m)", "(F/m)"}

    ''' <summary>
    ''' These 17 entries are indexed by PARAMETER_IM758X, so V (15) gives "V" and I (16) gives "A".
    ''' </summary>
    Public unitStr_IM758X_JP() As String = {"", "Ω", "S", "°", "Ω", "Ω", "F", "F", _
       "", "S", "Ω", "H", "H", "", "S", "V", "A"}
    Public unitStr_IM758X_US() As String = {"", "ohm", "S", "deg", "ohm", "ohm", "F", "F", _
       "", "S", "ohm", "H", "H", "", "S", "V", "A"}

    Public unitStr2_IM758X_JP() As String = {"", "(Ω)", "(S)", "(°)", "(Ω)", "(Ω)", "(F)", "(F)", _
       "", "(S)", "(Ω)", "(H)", "(H)", "", "(S)", "(V)", "(A)"}
    Public unitStr2_IM758X_US() As String = {"", "(ohm)", "(S)", "(deg)", "(ohm)", "(ohm)", "(F)", "(F)", _
       "", "(S)", "(ohm)", "(H)", "(H)", "", "(S)", "(V)", "(A)"}

    ''' <summary>
    ''' This is parallel to expStr. ConvertExp finds the exponent text in expStr and substitutes the
    ''' prefix at the same index, so "E+06" at index 8 becomes "M". Only exponents that are
    ''' multiples of three from -18 to +15 are covered, and E+00 maps to an empty prefix.
    ''' </summary>
    Public isoStr() As String = {"a", "f", "p", "n", "u", "m", "", "k", "M", "G", "T", "P"}
    Public expStr() As String = {"E-18", "E-15", "E-12", "E-09", "E-06", "E-03", "E+00", "E+03", "E+06", "E+09", "E+12", "E+15"}

    ''' <summary>
    ''' These display labels are indexed like PARAMETER. Each per-model list below is a prefix of
    ''' this order, except IM3536, whose 16 and 17 are "S" and "E", following PARAMETER_IM3536.
    ''' </summary>
    Public paralabel_All() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "Rdc", "T", "S", "E", "N", "M", "L"}
    Public paralabel_IM3570() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "Rdc"}
    Public paralabel_IM3523() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "Rdc"}
    Public paralabel_IM3533() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "Rdc", "T"}
    Public paralabel_IM3536() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "Rdc", "S", "E"}
    Public paralabel_IM353301() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "Rdc", "T"}
    Public paralabel_IM3590() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "Rdc", "T", "S", "E"}
    Public paralabel_IM758X() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B"}

    Public paralabel_TransL() As String = {"Ls", "Lp"}
    Public paralabel_Trans() As String = {"N", "M", "L"}

    Public paralabel_Ana_IM3570() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B"}
    Public paralabel_Ana_IM3533S() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "T"}
    Public paralabel_Ana_IM758X() As String = {"OFF", "Z", "Y", "PH", "Rs", "Rp", "Cs", "Cp", "D", "G", "X", "Ls", "Lp", "Q", "B", "V", "I"}

    'パラメータコマンドラベル
    Public paracmd() As String = {"OFF", "Z", "Y", "PHASE", "RS", "RP", "CS", "CP", "D", "G", "X", "LS", "LP", "Q", "B", "RDC", "T", "S", "E", "N", "M", "L"}
    ''' <summary>
    ''' Command spellings are upper case and use "PHASE" and "RDC". paracmd, paracmd_IM3536 and
    ''' paracmd_IM758X follow PARAMETER, PARAMETER_IM3536 and PARAMETER_IM758X respectively.
    ''' </summary>
    Public paracmd_IM3536() As String = {"OFF", "Z", "Y", "PHASE", "RS", "RP", "CS", "CP", "D", "G", "X", "LS", "LP", "Q", "B", "RDC", "S", "E"}
    Public paracmd_IM758X() As String = {"OFF", "Z", "Y", "PHASE", "RS", "RP", "CS", "CP", "D", "G", "X", "LS", "LP", "Q", "B", "V", "I"}
    ''' <summary>
    ''' This list has 16 entries with "T" at 15 where paracmd has "RDC", so an analyzer index cannot
    ''' be used with paracmd.
    ''' </summary>
    Public paracmdana() As String = {"OFF", "Z", "Y", "PHASE", "RS", "RP", "CS", "CP", "D", "G", "X", "LS", "LP", "Q", "B", "T"}
    ''' <summary>
    ''' This is indexed by _OFF and _ON (0 and 1).
    ''' </summary>
    Public onoffStr() As String = {"OFF", "ON"}

    Public levelStr() As String = {"V", "CV", "CC"}
    Public levelStr_IM758X() As String = {"P", "V", "I"}
    ''' <summary>
    ''' This table, levelStr and limitunitStr are parallel, so the V and CV levels carry a current
    ''' limit ("A") and the CC level a voltage limit ("V").
    ''' </summary>
    Public levelunitStr() As String = {"V", "V", "A"}
    ''' <summary>
    ''' This is parallel to levelStr_IM758X; the level values for these models are shown in mV and
    ''' mA.
    ''' </summary>
    Public levelunitStr_IM758X() As String = {"dBm", "mV", "mA"}
    Public limitunitStr() As String = {"A", "A", "V"}
    ''' <summary>
    ''' These 12 entries are indexed by _RANGE_R_IM3570. The IM3523S tables below have 10 entries
    ''' that follow _RANGE_R_IM3523S.
    ''' </summary>
    Public rangeStr_JP_IM3570() As String = {"100mΩ", "1Ω", "10Ω", "300Ω", "1kΩ", "3kΩ", _
                                             "10kΩ", "30kΩ", "100kΩ", "1MΩ", "10MΩ", "100MΩ"}

    Public rangeStr_JP_IM3523S() As String = {"100mΩ", "1Ω", "10Ω", "100Ω", "1kΩ", "10kΩ", _
                                   "100kΩ", "1MΩ", "10MΩ", "100MΩ"}

    Public rangeStr_US_IM3570() As String = {"100mohm", "1ohm", "10ohm", "300ohm", "1kohm", "3kohm", _
                                             "10kohm", "30kohm", "100kohm", "1Mohm", "10Mohm", "100Mohm"}

    Public rangeStr_US_IM3523S() As String = {"100mohm", "1ohm", "10ohm", "100ohm", "1kohm", "10kohm", _
                                   "100kohm", "1Mohm", "10Mohm", "100Mohm"}

    ''' <summary>
    ''' Entry i is the text of i + 1, so rangecmd(0) is "1". Its 12 entries cover the longer IM3570
    ''' range list.
    ''' </summary>
    Public rangecmd() As String = {"1", "2", "3", "4", "5", "6", _
                                   "7", "8", "9", "10", "11", "12"}
    Public range_autoStr() As String = {"HOLD", "AUTO"}
    Public trigStr() As String = {"INTERNAL", "EXTERNAL"}
    Public trigNoStr() As String = {"1", "2"}
    ''' <summary>
    ''' This is indexed by _SPEED.
    ''' </summary>
    Public speedStr() As String = {"FAST", "MEDIUM", "SLOW", "SLOW2"}
    ''' <summary>
    ''' LineFreqStr is the display text and LineFreqCmdStr the command text, both indexed by
    ''' _LINE_FREQ.
    ''' </summary>
    Public LineFreqStr() As String = {"50Hz", "60Hz"}
    Public LineFreqCmdStr() As String = {"50", "60"}

    Public log_linStr() As String = {"LOG", "LINEAR"}

    ''' <summary>
    ''' This is indexed by _SWEEP_MAIN, and sweepmainunitStr gives the matching unit: CC (3) gives
    ''' "CC" in "A".
    ''' </summary>
    Public sweepmainStr() As String = {"FREQUENCY", "V", "CV", "CC", "DCBIAS"}
    Public sweepmainStr_IM3570() As String = {"FREQUENCY", "V", "CV", "CC"}
    Public sweepmainStr_IM758X() As String = {"FREQUENCY", "POWER", "V", "I"}
    Public sweepmainunitStr() As String = {"Hz", "V", "V", "A", "V"}
    ''' <summary>
    ''' This is indexed by _SWEEP_MAIN_IM758X, and FREQ for these models is expressed in MHz.
    ''' </summary>
    Public sweepmainunitStr_IM758X() As String = {"MHz", "dBm", "mV", "mA"}
    Public sweeptrigStr() As String = {"SEQUENTIAL", "REPEAT", "STEP"}
    Public sweepdrawStr() As String = {"REAL", "AFTER"}

    Public segmentsweepStr() As String = {"OFF", "ON", "INTERVAL"}
    Public paneltypeStr() As String = {"OFF", "ALL", "HARDWARE", "ADJUST"}
    ''' <summary>
    ''' This is indexed by _IF.
    ''' </summary>
    Public ifStr() As String = {"RS-232C", "GPIB", "USB", "LAN"}

    Public graphcolor(0 To 3) As Int16

    'セットコマンドラベル
    Public BasicSetup_IM3523(,) As String = _
            {{":TRIG ", ":TRIG?"}, {":PAR1 ", ":PAR1?"}, {":PAR2 ", ":PAR2?"}, {":FREQ ", ":FREQ?"}, {":LEV ", ":LEV?"}, _
             {":LEV:VOLT ", ":LEV:VOLT?"}, {":LEV:CVOLT ", ":LEV:CVOLT?"}, {":LEV:CCURR ", ":LEV:CCURR?"}, {":LIM ", ":LIM?"}, {":LIM:CURR ", ":LIM:CURR?"}, _
             {":LIM:VOLT ", ":LIM:VOLT?"}, {":RANG ", ":RANG?"}, {":RANG:AUTO ", ":RANG:AUTO?"}, {":RANG:AUTO:LIM ", ":RANG:AUTO:LIM?"}, {":RANG:JSYN ", ":RANG:JSYN?"}}
    ''' <summary>
    ''' In each two-column command table, column 0 is the set prefix and column 1 the matching
    ''' query. The prefix ends in a space or a comma so a value can be appended straight on:
    ''' BasicSetup_IM3523(3, 0) &amp; "1000" gives ":FREQ 1000", and (3, 1) gives ":FREQ?". Rows are
    ''' positional, so inserting a row shifts every later index.
    ''' </summary>
    Public DcrSetup_IM3523(,) As String = _
        {{":DCR:RANG ", ":DCR:RANG?"}, {":DCR:RANG:AUTO ", ":DCR:RANG:AUTO?"}, {":DCR:RANG:AUTO:LIM ", ":DCR:RANG:AUTO:LIM?"}, {":DCR:DCD ", ":DCR:DCD?"}, {":DCR:ADJD ", ":DCR:ADJD?"}, {":DCR:LFR ", ":DCR:LFR?"}, {":DCR:RANG:JSYN ", ":DCR:RANG:JSYN?"}}
    ''' <summary>
    ''' There are 70 rows in seven groups of ten: speed, DC speed, averaging, DC averaging, trigger
    ''' delay, SSO and SSO wait. The row for group g and number n is g * 10 + (n - 1), so averaging
    ''' for number 3 is row 22.
    ''' </summary>
    Public RangeSync_IM3523(,) As String = _
            {{":RANG:SYNC:SPEE 1,", ":RANG:SYNC:SPEE? 1"}, {":RANG:SYNC:SPEE 2,", ":RANG:SYNC:SPEE? 2"}, {":RANG:SYNC:SPEE 3,", ":RANG:SYNC:SPEE? 3"}, {":RANG:SYNC:SPEE 4,", ":RANG:SYNC:SPEE? 4"}, {":RANG:SYNC:SPEE 5,", ":RANG:SYNC:SPEE? 5"}, _
             {":RANG:SYNC:SPEE 6,", ":RANG:SYNC:SPEE? 6"}, {":RANG:SYNC:SPEE 7,", ":RANG:SYNC:SPEE? 7"}, {":RANG:SYNC:SPEE 8,", ":RANG:SYNC:SPEE? 8"}, {":RANG:SYNC:SPEE 9,", ":RANG:SYNC:SPEE? 9"}, {":RANG:SYNC:SPEE 10,", ":RANG:SYNC:SPEE? 10"}, _
             {":DCR:RANG:SYNC:SPEE 1,", ":DCR:RANG:SYNC:SPEE? 1"}, {":DCR:RANG:SYNC:SPEE 2,", ":DCR:RANG:SYNC:SPEE? 2"}, {":DCR:RANG:SYNC:SPEE 3,", ":DCR:RANG:SYNC:SPEE? 3"}, {":DCR:RANG:SYNC:SPEE 4,", ":DCR:RANG:SYNC:SPEE? 4"}, {":DCR:RANG:SYNC:SPEE 5,", ":DCR:RANG:SYNC:SPEE? 5"}, _
             {":DCR:RANG:SYNC:SPEE 6,", ":DCR:RANG:SYNC:SPEE? 6"}, {":DCR:RANG:SYNC:SPEE 7,", ":DCR:RANG:SYNC:SPEE? 7"}, {":DCR:RANG:SYNC:SPEE 8,", ":DCR:RANG:SYNC:SPEE? 8"}, {":DCR:RANG:SYNC:SPEE 9,", ":DCR:RANG:SYNC:SPEE? 9"}, {":DCR:RANG:SYNC:SPEE 10,", ":DCR:RANG:SYNC:SPEE? 10"}, _
             {":RANG:SYNC:AVER 1,", ":RANG:SYNC:AVER? 1"}, {":RANG:SYNC:AVER 2,", ":RANG:SYNC:AVER? 2"}, {":RANG:SYNC:AVER 3,", ":RANG:SYNC:AVER? 3"}, {":RANG:SYNC:AVER 4,", ":RANG:SYNC:AVER? 4"}, {":RANG:SYNC:AVER 5,", ":RANG:SYNC:AVER? 5"}, _
             {":RANG:SYNC:AVER 6,", ":RANG:SYNC:AVER? 6"}, {":RANG:SYNC:AVER 7,", ":RANG:SYNC:AVER? 7"}, {":RANG:SYNC:AVER 8,", ":RANG:SYNC:AVER? 8"}, {":RANG:SYNC:AVER 9,", ":RANG:SYNC:AVER? 9"}, {":RANG:SYNC:AVER 10,", ":RANG:SYNC:AVER? 10"}, _
             {":DCR:RANG:SYNC:AVER 1,", ":DCR:RANG:SYNC:AVER? 1"}, {":DCR:RANG:SYNC:AVER 2,", ":DCR:RANG:SYNC:AVER? 2"}, {":DCR:RANG:SYNC:AVER 3,", ":DCR:RANG:SYNC:AVER? 3"}, {":DCR:RANG:SYNC:AVER 4,", ":DCR:RANG:SYNC:AVER? 4"}, {":DCR:RANG:SYNC:AVER 5,", ":DCR:RANG:SYNC:AVER? 5"}, _
             {":DCR:RANG:SYNC:AVER 6,", ":DCR:RANG:SYNC:AVER? 6"}, {":DCR:RANG:SYNC:AVER 7,", ":DCR:RANG:SYNC:AVER? 7"}, {":DCR:RANG:SYNC:AVER 8,", ":DCR:RANG:SYNC:AVER? 8"}, {":DCR:RANG:SYNC:AVER 9,", ":DCR:RANG:SYNC:AVER? 9"}, {":DCR:RANG:SYNC:AVER 10,", ":DCR:RANG:SYNC:AVER? 10"}, _
             {":RANG:SYNC:TRIG:DEL 1,", ":RANG:SYNC:TRIG:DEL? 1"}, {":RANG:SYNC:TRIG:DEL 2,", ":RANG:SYNC:TRIG:DEL? 2"}, {":RANG:SYNC:TRIG:DEL 3,", ":RANG:SYNC:TRIG:DEL? 3"}, {":RANG:SYNC:TRIG:DEL 4,", ":RANG:SYNC:TRIG:DEL? 4"}, {":RANG:SYNC:TRIG:DEL 5,", ":RANG:SYNC:TRIG:DEL? 5"}, _
             {":RANG:SYNC:TRIG:DEL 6,", ":RANG:SYNC:TRIG:DEL? 6"}, {":RANG:SYNC:TRIG:DEL 7,", ":RANG:SYNC:TRIG:DEL? 7"}, {":RANG:SYNC:TRIG:DEL 8,", ":RANG:SYNC:TRIG:DEL? 8"}, {":RANG:SYNC:TRIG:DEL 9,", ":RANG:SYNC:TRIG:DEL? 9"}, {":RANG:SYNC:TRIG:DEL 10,", ":RANG:SYNC:TRIG:DEL? 10"}, _
             {":RANG:SYNC:SSO 1,", ":RANG:SYNC:SSO? 1"}, {":RANG:SYNC:SSO 2,", ":RANG:SYNC:SSO? 2"}, {":RANG:SYNC:SSO 3,", ":RANG:SYNC:SSO? 3"}, {":RANG:SYNC:SSO 4,", ":RANG:SYNC:SSO? 4"}, {":RANG:SYNC:SSO 5,", ":RANG:SYNC:SSO? 5"}, _
             {":RANG:SYNC:SSO 6,", ":RANG:SYNC:SSO? 6"}, {":RANG:SYNC:SSO 7,", ":RANG:SYNC:SSO? 7"}, {":RANG:SYNC:SSO 8,", ":RANG:SYNC:SSO? 8"}, {":RANG:SYNC:SSO 9,", ":RANG:SYNC:SSO? 9"}, {":RANG:SYNC:SSO 10,", ":RANG:SYNC:SSO? 10"}, _
             {":RANG:SYNC:SSO:WAIT 1,", ":RANG:SYNC:SSO:WAIT? 1"}, {":RANG:SYNC:SSO:WAIT 2,", ":RANG:SYNC:SSO:WAIT? 2"}, {":RANG:SYNC:SSO:WAIT 3,", ":RANG:SYNC:SSO:WAIT? 3"}, {":RANG:SYNC:SSO:WAIT 4,", ":RANG:SYNC:SSO:WAIT? 4"}, {":RANG:SYNC:SSO:WAIT 5,", ":RANG:SYNC:SSO:WAIT? 5"}, _
             {":RANG:SYNC:SSO:WAIT 6,", ":RANG:SYNC:SSO:WAIT? 6"}, {":RANG:SYNC:SSO:WAIT 7,", ":RANG:SYNC:SSO:WAIT? 7"}, {":RANG:SYNC:SSO:WAIT 8,", ":RANG:SYNC:SSO:WAIT? 8"}, {":RANG:SYNC:SSO:WAIT 9,", ":RANG:SYNC:SSO:WAIT? 9"}, {":RANG:SYNC:SSO:WAIT 10,", ":RANG:SYNC:SSO:WAIT? 10"}}

    ''' <summary>
    ''' Rows 0 and 1 are JUDG and WAVE, and row 2 is WAVE:NUM 1. Rows 3 to 15 are WAVE:NUM 5 to 17
    ''' (row k is number k + 2), so numbers 2 to 4 have no row. Rows from 16 on hold the remaining
    ''' settings.
    ''' </summary>
    Public ApplSetup_IM3523(,) As String = _
        {{":JUDG ", ":JUDG?"}, {":WAVE ", ":WAVE?"}, {":WAVE:NUM 1,", ":WAVE:NUM? 1"}, {":WAVE:NUM 5,", ":WAVE:NUM? 5"}, {":WAVE:NUM 6,", ":WAVE:NUM? 6"}, _
         {":WAVE:NUM 7,", ":WAVE:NUM? 7"}, {":WAVE:NUM 8,", ":WAVE:NUM? 8"}, {":WAVE:NUM 9,", ":WAVE:NUM? 9"}, {":WAVE:NUM 10,", ":WAVE:NUM? 10"}, {":WAVE:NUM 11,", ":WAVE:NUM? 11"}, _
         {":WAVE:NUM 12,", ":WAVE:NUM? 12"}, {":WAVE:NUM 13,", ":WAVE:NUM? 13"}, {":WAVE:NUM 14,", ":WAVE:NUM? 14"}, {":WAVE:NUM 15,", ":WAVE:NUM? 15"}, {":WAVE:NUM 16,", ":WAVE:NUM? 16"}, _
         {":WAVE:NUM 17,", ":WAVE:NUM? 17"}, {":BEEP:JUDG ", ":BEEP:JUDG?"}, {":PAR1:DIG ", ":PAR1:DIG?"}, {":PAR2:DIG ", ":PAR2:DIG?"}, {":MEM:POIN ", ":MEM:POIN?"}, _
         {":MEM:CONT ", ":MEM:CONT?"}, {":MEAS:ITEM ", ":MEAS:ITEM?"}, {":MEAS:VAL ", ":MEAS:VAL?"}, {":HIZ ", ":HIZ?"}, {":HIZ:LIM ", ":HIZ:LIM?"}, _
         {":CCH:VER ", ":CCH:VER?"}, {":CCH:SENS ", ":CCH:SENS?"}}

    ''' <summary>
    ''' The eight rows alternate first-limit and second-limit pairs: mode, absolute, percent and
    ''' deviation, each with the FLIM row even and the SLIM row odd.
    ''' </summary>
    Public Comp_IM3523(,) As String _
            = {{":COMP:FLIM:MODE ", ":COMP:FLIM:MODE?"}, {":COMP:SLIM:MODE ", ":COMP:SLIM:MODE?"}, {":COMP:FLIM:ABS ", ":COMP:FLIM:ABS?"}, {":COMP:SLIM:ABS ", ":COMP:SLIM:ABS?"}, {":COMP:FLIM:PER ", ":COMP:FLIM:PER?"}, {":COMP:SLIM:PER ", ":COMP:SLIM:PER?"}, {":COMP:FLIM:DEV ", ":COMP:FLIM:DEV?"}, {":COMP:SLIM:DEV ", ":COMP:SLIM:DEV?"}}
    ''' <summary>
    ''' The 37 rows run as follows: 0 to 3 are modes and references, 4 to 13 are FLIM:ABS 1 to 10,
    ''' and 14 is SLIM:ABS 1. Rows 15 to 24 are FLIM:PER 1 to 10 and 25 is SLIM:PER 1. Rows 26 to 35
    ''' are FLIM:DEV 1 to 10 and 36 is SLIM:DEV 1.
    ''' </summary>
    Public Bin_IM3523(,) As String _
        = {{":BIN:FLIM:MODE ", ":BIN:FLIM:MODE?"}, {":BIN:SLIM:MODE ", ":BIN:SLIM:MODE?"}, {":BIN:FLIM:REF ", ":BIN:FLIM:REF?"}, {":BIN:SLIM:REF ", ":BIN:SLIM:REF?"}, {":BIN:FLIM:ABS 1,", ":BIN:FLIM:ABS? 1"}, _
           {":BIN:FLIM:ABS 2,", ":BIN:FLIM:ABS? 2"}, {":BIN:FLIM:ABS 3,", ":BIN:FLIM:ABS? 3"}, {":BIN:FLIM:ABS 4,", ":BIN:FLIM:ABS? 4"}, {":BIN:FLIM:ABS 5,", ":BIN:FLIM:ABS? 5"}, {":BIN:FLIM:ABS 6,", ":BIN:FLIM:ABS? 6"}, _
           {":BIN:FLIM:ABS 7,", ":BIN:FLIM:ABS? 7"}, {":BIN:FLIM:ABS 8,", ":BIN:FLIM:ABS? 8"}, {":BIN:FLIM:ABS 9,", ":BIN:FLIM:ABS? 9"}, {":BIN:FLIM:ABS 10,", ":BIN:FLIM:ABS? 10"}, {":BIN:SLIM:ABS 1,", ":BIN:SLIM:ABS? 1"}, _
           {":BIN:FLIM:PER 1,", ":BIN:FLIM:PER? 1"}, {":BIN:FLIM:PER 2,", ":BIN:FLIM:PER? 2"}, {":BIN:FLIM:PER 3,", ":BIN:FLIM:PER? 3"}, {":BIN:FLIM:PER 4,", ":BIN:FLIM:PER? 4"}, {":BIN:FLIM:PER 5,", ":BIN:FLIM:PER? 5"}, _
           {":BIN:FLIM:PER 6,", ":BIN:FLIM:PER? 6"}, {":BIN:FLIM:PER 7,", ":BIN:FLIM:PER? 7"}, {":BIN:FLIM:PER 8,", ":BIN:FLIM:PER? 8"}, {":BIN:FLIM:PER 9,", ":BIN:FLIM:PER? 9"}, {":BIN:FLIM:PER 10,", ":BIN:FLIM:PER? 10"}, _
           {":BIN:SLIM:PER 1,", ":BIN:SLIM:PER? 1"}, {":BIN:FLIM:DEV 1,", ":BIN:FLIM:DEV? 1"}, {":BIN:FLIM:DEV 2,", ":BIN:FLIM:DEV? 2"}, {":BIN:FLIM:DEV 3,", ":BIN:FLIM:DEV? 3"}, {":BIN:FLIM:DEV 4,", ":BIN:FLIM:DEV? 4"}, _
           {":BIN:FLIM:DEV 5,", ":BIN:FLIM:DEV? 5"}, {":BIN:FLIM:DEV 6,", ":BIN:FLIM:DEV? 6"}, {":BIN:FLIM:DEV 7,", ":BIN:FLIM:DEV? 7"}, {":BIN:FLIM:DEV 8,", ":BIN:FLIM:DEV? 8"}, {":BIN:FLIM:DEV 9,", ":BIN:FLIM:DEV? 9"}, _
           {":BIN:FLIM:DEV 10,", ":BIN:FLIM:DEV? 10"}, {":BIN:SLIM:DEV 1,", ":BIN:SLIM:DEV? 1"}}
    Public SubSetup_IM3523(,) As String _
        = {{":SAVE:TYPE ", ":SAVE:TYPE?"}, {":IO:OUTP:DEL ", ":IO:OUTP:DEL?"}, {":IO:RES:RES ", ":IO:RES:RES?"}, {":IO:TRIG:ENAB ", ":IO:TRIG:ENAB?"}, {":IO:EOM:MODE ", ":IO:EOM:MODE?"}, _
           {":IO:EOM:PULS ", ":IO:EOM:PULS?"}, {":IO:TRIG:EDG ", ":IO:TRIG:EDG?"}, {":BEEP:KEY ", ":BEEP:KEY?"}, {":BEEP:TONE ", ":BEEP:TONE?"}, {":DISP:CONT ", ":DISP:CONT?"}, _
           {":FORM:DATA ", ":FORM:DATA?"}, {":FORM:LONG ", ":FORM:LONG?"}, {":DISP ", ":DISP?"}, {":MEAS:OUTP:AUTO ", ":MEAS:OUTP:AUTO?"}}
    ''' <summary>
    ''' Row 0 is the cable setting, rows 1 to 5 are OPEN:FREQ 1 to 5, and row 6 is OPEN:RET. Rows 7
    ''' to 11 are SHOR:FREQ 1 to 5 and row 12 is SHOR:RET. Rows 13 and 14 are the limit settings.
    ''' </summary>
    Public Adjust_IM3523(,) As String _
             = {{":CORR:CABL ", ":CORR:CABL?"}, {":CORR:OPEN:FREQ 1,", ":CORR:OPEN:FREQ? 1"}, {":CORR:OPEN:FREQ 2,", ":CORR:OPEN:FREQ? 2"}, {":CORR:OPEN:FREQ 3,", ":CORR:OPEN:FREQ? 3"}, {":CORR:OPEN:FREQ 4,", ":CORR:OPEN:FREQ? 4"}, _
                {":CORR:OPEN:FREQ 5,", ":CORR:OPEN:FREQ? 5"}, {":CORR:OPEN:RET ", ":CORR:OPEN:RET?"}, {":CORR:SHOR:FREQ 1,", ":CORR:SHOR:FREQ? 1"}, {":CORR:SHOR:FREQ 2,", ":CORR:SHOR:FREQ? 2"}, {":CORR:SHOR:FREQ 3,", ":CORR:SHOR:FREQ? 3"}, _
                {":CORR:SHOR:FREQ 4,", ":CORR:SHOR:FREQ? 4"}, {":CORR:SHOR:FREQ 5,", ":CORR:SHOR:FREQ? 5"}, {":CORR:SHOR:RET ", ":CORR:SHOR:RET?"}, {":CORR:LIM:DC ", ":CORR:LIM:DC?"}, _
                {":CORR:LIM:POIN ", ":CORR:LIM:POIN?"}}
    ''' <summary>
    ''' There are four rows per load point: the row is (n - 1) * 4 + k, where k is 0 to 3 for
    ''' condition, reference, DC condition and DC reference. Point 3 reference is therefore row 9.
    ''' </summary>
    Public AdjustLoad_IM3523(,) As String _
            = {{":CORR:LOAD:COND 1,", ":CORR:LOAD:COND? 1"}, {":CORR:LOAD:REF 1,", ":CORR:LOAD:REF? 1"}, {":CORR:LOAD:DCR:COND 1,", ":CORR:LOAD:DCR:COND? 1"}, {":CORR:LOAD:DCR:REF 1,", ":CORR:LOAD:DCR:REF? 1"}, _
                {":CORR:LOAD:COND 2,", ":CORR:LOAD:COND? 2"}, {":CORR:LOAD:REF 2,", ":CORR:LOAD:REF? 2"}, {":CORR:LOAD:DCR:COND 2,", ":CORR:LOAD:DCR:COND? 2"}, {":CORR:LOAD:DCR:REF 2,", ":CORR:LOAD:DCR:REF? 2"}, _
                {":CORR:LOAD:COND 3,", ":CORR:LOAD:COND? 3"}, {":CORR:LOAD:REF 3,", ":CORR:LOAD:REF? 3"}, {":CORR:LOAD:DCR:COND 3,", ":CORR:LOAD:DCR:COND? 3"}, {":CORR:LOAD:DCR:REF 3,", ":CORR:LOAD:DCR:REF? 3"}, _
                {":CORR:LOAD:COND 4,", ":CORR:LOAD:COND? 4"}, {":CORR:LOAD:REF 4,", ":CORR:LOAD:REF? 4"}, {":CORR:LOAD:DCR:COND 4,", ":CORR:LOAD:DCR:COND? 4"}, {":CORR:LOAD:DCR:REF 4,", ":CORR:LOAD:DCR:REF? 4"}, _
                {":CORR:LOAD:COND 5,", ":CORR:LOAD:COND? 5"}, {":CORR:LOAD:REF 5,", ":CORR:LOAD:REF? 5"}, {":CORR:LOAD:DCR:COND 5,", ":CORR:LOAD:DCR:COND? 5"}, {":CORR:LOAD:DCR:REF 5,", ":CORR:LOAD:DCR:REF? 5"}}
    ''' <summary>
    ''' This is a one-dimensional pair: index 0 sets and index 1 queries.
    ''' </summary>
    Public AdjustLoadRet_IM3523() As String = {":CORR:LOAD:RET ", ":CORR:LOAD:RET?"}
    ''' <summary>
    ''' These are complete commands with no value to append, and index n - 1 resets point n.
    ''' </summary>
    Public AdjustLoadReset_IM3523() As String _
            = {":CORR:LOAD:RES 1", ":CORR:LOAD:RES 2", ":CORR:LOAD:RES 3", ":CORR:LOAD:RES 4", ":CORR:LOAD:RES 5"}
    ''' <summary>
    ''' Row 0 switches scaling, and rows 1 and 2 hold the scale data for values 1 and 2.
    ''' </summary>
    Public ScaleData_IM3523(,) As String _
        = {{":CORR:SCAL ", ":CORR:SCAL?"}, {":CORR:SCAL:DATA 1,", ":CORR:SCAL:DATA? 1"}, {":CORR:SCAL:DATA 2,", ":CORR:SCAL:DATA? 2"}}
    ''' <summary>
    ''' Row 0 covers all points, and row n is spot n (1 to 5). ShortData_IM3523 uses the same
    ''' layout.
    ''' </summary>
    Public OpenData_IM3523(,) As String _
            = {{":CORR:OPEN:DATA:ALL ", ":CORR:OPEN:DATA:ALL?"}, {":CORR:OPEN:DATA:SPOT 1,", ":CORR:OPEN:DATA:SPOT? 1"}, {":CORR:OPEN:DATA:SPOT 2,", ":CORR:OPEN:DATA:SPOT? 2"}, {":CORR:OPEN:DATA:SPOT 3,", ":CORR:OPEN:DATA:SPOT? 3"}, {":CORR:OPEN:DATA:SPOT 4,", ":CORR:OPEN:DATA:SPOT? 4"}, {":CORR:OPEN:DATA:SPOT 5,", ":CORR:OPEN:DATA:SPOT? 5"}}
    Public ShortData_IM3523(,) As String _
            = {{":CORR:SHOR:DATA:ALL ", ":CORR:SHOR:DATA:ALL?"}, {":CORR:SHOR:DATA:SPOT 1,", ":CORR:SHOR:DATA:SPOT? 1"}, {":CORR:SHOR:DATA:SPOT 2,", ":CORR:SHOR:DATA:SPOT? 2"}, {":CORR:SHOR:DATA:SPOT 3,", ":CORR:SHOR:DATA:SPOT? 3"}, {":CORR:SHOR:DATA:SPOT 4,", ":CORR:SHOR:DATA:SPOT? 4"}, {":CORR:SHOR:DATA:SPOT 5,", ":CORR:SHOR:DATA:SPOT? 5"}}
    ''' <summary>
    ''' Row n - 1 is load point n.
    ''' </summary>
    Public LoadData_IM3523(,) As String _
            = {{":CORR:LOAD:DATA 1,", ":CORR:LOAD:DATA? 1"}, {":CORR:LOAD:DATA 2,", ":CORR:LOAD:DATA? 2"}, {":CORR:LOAD:DATA 3,", ":CORR:LOAD:DATA? 3"}, {":CORR:LOAD:DATA 4,", ":CORR:LOAD:DATA? 4"}, {":CORR:LOAD:DATA 5,", ":CORR:LOAD:DATA? 5"}}
    ''' <summary>
    ''' Rows 0 and 1 hold the same command pair, so either index sends :CONT:EXEC.
    ''' </summary>
    Public ContMeas_IM3523(,) As String _
        = {{":CONT:EXEC ", ":CONT:EXEC?"}, {":CONT:EXEC ", ":CONT:EXEC?"}, {":CONT:DRAW ", ":CONT:DRAW?"}}

    ''' <summary>
    ''' As a Structure this is a value type, so assigning it copies every field. The numbered field
    ''' groups line up with _SWEEPNOMMODE: start/stop with scale for 0, center/span for 1,
    ''' start/step for 2 and point/interval for 3.
    ''' </summary>
    Structure STRUCTURE_SWEEP
        Public main_source As Integer
        Public trig As Integer
        Public draw As Integer
        Public delay_time As Single
        Public sub_source As Integer
        Public sweep_set_mode As Integer
        Public sweep_num As Integer
        Public sweep1_start As Double
        Public sweep1_stop As Double
        Public sweep1_scale As Integer
        Public sweep2_center As Double
        Public sweep2_span As Double
        Public sweep3_start As Double
        Public sweep3_step As Double
        Public sweep4_point As Double
        Public sweep4_interval As Double
    End Structure
    ''' <summary>
    ''' Because Sweep is a Structure field, code that edits a local copy taken from it must assign
    ''' the copy back for the change to be seen.
    ''' </summary>
    Public Sweep As STRUCTURE_SWEEP

    Public sweepcount As Integer
    Public para1_min As Double
    Public para1_max As Double
    Public para2_min As Double
    Public para2_max As Double
    Public para3_min As Double
    Public para3_max As Double
    Public para4_min As Double
    Public para4_max As Double

    'グラフスイープ用
    Public segmentsweep As Integer

    Structure STRUCTURE_SWEEPMEAS
        Public point As Double         '測定点
        Public para1 As Double
        Public para2 As Double
        Public para3 As Double
        Public para4 As Double
    End Structure

    ''' <summary>
    ''' With an upper bound of 800 this holds 801 points, indices 0 to 800, and any larger index
    ''' raises IndexOutOfRangeException.
    ''' </summary>
    Public SweepMeas(800) As STRUCTURE_SWEEPMEAS
    Public MeasureValid As String

    'データフォーマット変換関数
    Public Function ConvertMeasureValue(ByVal status As String, ByVal value As String, ByVal para As Integer, ByRef display As Boolean) As String

        Dim parsed As Boolean

        ' display starts True and is cleared only where the status replaces the number with text,
        ' so callers can tell a numeric result from a message. An unknown status returns "" with
        ' display still True.
        display = True

        ' Models 0 to 4 use the IM758X status table, and every other model uses the general table.
        Select Case Model
            Case 0 To 4
                Select Case status
                    ' For example, status "0" with value "1.5E+03" returns "1.5k" via ConvertExp.
                    Case IM758X_NO_ERR
                        value = ConvertExp(value)
                    Case IM758X_NOMEAS
                        value = ""
                        display = False
                    Case IM758X_REFERR
                        value = ConvertExp(value)
                    Case IM758X_DSPOUT
                        value = "DISP OUT"
                        display = False
                    Case IM758X_HIZERR
                        value = ConvertExp(value)
                    Case IM758X_CNTERR
                        value = "HI / LO"
                        display = False
                    Case IM758X_LEVERR
                        value = ConvertExp(value)
                    Case IM758X_UNCERR
                        value = ConvertExp(value)
                    Case IM758X_MEAERR
                        value = "MEAS ERR"
                        display = False
                    Case Else
                        value = ""
                End Select
            Case Else
                ' Comparisons evaluate left to right, so this reads (Model = 9) = False And para =
                ' PARAMETER.T. For any model but 9, slot value 16 skips the status table and is
                ' shown as a number unless it equals 9.99999E+33. Model 9 is excluded because its
                ' value 16 is S.
                If Model = 9 = False And para = PARAMETER.T Then
                    If StringToDouble(value, parsed) = 9.99999E+33 Then
                        value = "DISP OUT"
                        display = False
                    Else
                        value = ConvertExp(value)
                    End If
                    Return value
                End If
                Select Case status
                    Case NO_ERR
                        value = ConvertExp(value)
                    Case NOMEAS
                        value = ""
                        display = False
                    Case REFERR
                        value = ConvertExp(value)
                    Case TPCERR
                        value = ConvertExp(value)
                    Case DSPOUT
                        ' A display-out status still shows the number, except in transformer mode,
                        ' where a value of 9.99999E+33 becomes " --- ".
                        Select Case mode
                            Case _MODE.TRANSFORMER
                                If StringToDouble(value, parsed) = 9.99999E+33 Then
                                    value = " --- "
                                    display = False
                                Else
                                    value = ConvertExp(value)
                                End If
                            Case Else
                                value = ConvertExp(value)
                        End Select
                    Case LEVERR
                        value = ConvertExp(value)
                    Case HIZERR
                        value = ConvertExp(value)
                    Case OFLERR
                        value = "OVERFLOW"
                        display = False
                    Case UFLERR
                        value = "UNDERFLOW"
                        display = False
                    Case HBCERR
                        ' Model 5 (IM3570 in _MODEL) reports contact errors without the A/B side,
                        ' so HBCERR and HACERR both give "H NO CNTCT". Other models keep the "NC
                        ' A" and "NC B" texts.
                        If Model = 5 Then
                            value = "H NO CNTCT"
                        Else
                            value = "NC B H"
                        End If
                        display = False
                    Case LBCERR
                        If Model = 5 Then
                            value = "L NO CNTCT"
                        Else
                            value = "NC B L"
                        End If
                        display = False
                    Case BBCERR
                        If Model = 5 Then
                            value = "HL NO CNTCT"
                        Else
                            value = "NC B HL"
                        End If
                        display = False
                    Case HACERR
                        If Model = 5 Then
                            value = "H NO CNTCT"
                        Else
                            value = "NC A H"
                        End If
                        display = False
                    Case LACERR
                        If Model = 5 Then
                            value = "L NO CNTCT"
                        Else
                            value = "NC A L"
                        End If
                        display = False
                    Case BACERR
                        If Model = 5 Then
                            value = "HL NO CNTCT"
                        Else
                            value = "NC A HL"
                        End If
                        display = False
                    Case CURERR
                        value = "OVER CUR"
                        display = False
                    Case SPLERR
                        value = "SAMPLE ERR"
                        display = False
                    Case Else
                        value = ""
                End Select
        End Select
        Return value

    End Function

    ''' <summary>
    ''' Returns True for a reading and False when value exactly equals one of the listed constants,
    ''' so 1.0 gives True and 9.999999 gives False. The test is exact Double equality, so a value
    ''' that differs in its last bits from a listed constant counts as a reading. 9.99999E+33 is the
    ''' same value ConvertMeasureValue tests.
    ''' </summary>
    Public Function CheckMeasError(ByVal value As Double) As Boolean

        CheckMeasError = False

        If value = 888.8888 Or value = 8.888888 Or value = 88888.88 Or value = 8.888888E+34 Or _
           value = 999.9999 Or value = 9.999999 Or value = 99999.99 Or value = 9.999999E+34 Or _
           value = -999.9999 Or value = -9.999999 Or value = -99999.99 Or value = -9.999999E+34 Or _
           value = 555.5555 Or value = 5.555555 Or value = 55555.55 Or value = 5.555555E+34 Or _
           value = 444.4444 Or value = 4.444444 Or value = 44444.44 Or value = 4.444444E+34 Or _
           value = 9.99999E+33 Or value = -9.99999E+33 Then
            CheckMeasError = False
        Else
            CheckMeasError = True
        End If

    End Function

    'データフォーマット変換関数
    Public Function ConvertExp(ByVal value As String) As String

        Dim num As Integer
        Dim strExp As String

        strExp = ""

        ' Only an upper-case "E" is detected, and the exponent is taken as the last four
        ' characters, so the text must end in E, a sign and two digits. For example, "1.2345E-03"
        ' gives "E-03", which is index 5 and becomes "1.2345m", and "1.0E+00" becomes "1.0".
        If value.IndexOf("E") >= 0 Then
            strExp = Strings.Right(value, 4)
            ' An exponent missing from expStr, such as "E-04" or a three-digit exponent, leaves
            ' num at -1, and the value then passes through unchanged.
            num = Array.IndexOf(expStr, strExp)
            If num >= 0 Then value = value.Replace(strExp, isoStr(num))
        End If

        Return value

    End Function

    ''' <summary>
    ''' Sorts the active para slots into AC and DC: any slot other than OFF and DC counts as AC, and
    ''' DC counts as DC. For example, para = {Z, DC, OFF, OFF} gives ACDC. Models 0 to 4 never set
    ''' the DC flag, so they get only AC or OFF.
    ''' </summary>
    Public Function IsACDC() As Integer

        Dim flag_ac, flag_dc As Boolean

        flag_ac = False
        flag_dc = False

        Dim accdc As Integer = AC_DC.OFF
        Dim j As Integer
        ' The bound from GetMaxParameter is inclusive and indexes para, whose slots are 0 to 3, so
        ' it must not exceed 3.
        Dim max As Integer = GetMaxParameter()

        Select Case Model
            Case 0 To 4

                For j = 0 To max
                    If para(j) <> PARAMETER.OFF Then
                        flag_ac = True
                    End If
                Next

            ' Model 9 follows the same rule as Case Else.
            Case 9

                For j = 0 To max
                    If para(j) <> PARAMETER.DC And para(j) <> PARAMETER.OFF Then
                        flag_ac = True
                    End If
                    If para(j) = PARAMETER.DC Then
                        flag_dc = True
                    End If
                Next

            Case Else

                For j = 0 To max
                    If para(j) <> PARAMETER.DC And para(j) <> PARAMETER.OFF Then
                        flag_ac = True
                    End If
                    If para(j) = PARAMETER.DC Then
                        flag_dc = True
                    End If
                Next

        End Select

        ' The four branches cover every combination of the two flags, so accdc is always
        ' reassigned here.
        If flag_ac = True And flag_dc = True Then
            accdc = AC_DC.ACDC
        ElseIf flag_ac = True And flag_dc = False Then
            accdc = AC_DC.AC
        ElseIf flag_ac = False And flag_dc = True Then
            accdc = AC_DC.DC
        ElseIf flag_ac = False And flag_dc = False Then
            accdc = AC_DC.OFF
        End If

        Return accdc

    End Function

    'エラーチェック
    Public Function CheckCommandErr() As Boolean

        ' Returns True only when the *ESR? query succeeds and none of the CME, EXE or DDE bits
        ' (mask &H38) is set; a failed query leaves the default False. QYE and the other bits are
        ' ignored. Under IEEE 488.2, reading *ESR? clears the register, so a later call reports
        ' only errors raised since.
        Dim status As String = ""
        Dim esrValue As Integer
        Dim ret As Boolean
        CheckCommandErr = False

        ret = Communication.SendAndReceive("*ESR?", status, TimeoutDefault, True)
        If ret = True Then
            esrValue = StringToInteger(status, ret)
            If (esrValue And &H38S) = 0 Then
                'コマンドエラーなし
                CheckCommandErr = True
            End If
        End If

    End Function

    '四捨五入:0から遠い方へ丸める
    Public Function ToHalfAdjust(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        ' Rounds half away from zero at iDigits decimal places by scaling with 10^iDigits. For
        ' example, 1.25 with 1 digit gives Floor(12.5 + 0.5) / 10 = 1.3, and -1.25 gives
        ' Ceiling(-12.5 - 0.5) / 10 = -1.3. A negative iDigits rounds to tens and beyond, so 125
        ' with -1 gives 130. Binary floating point can put a decimal input just below the half
        ' point.
        Dim dCoef As Double = System.Math.Pow(10, iDigits)

        Return If(dValue > 0, System.Math.Floor((dValue * dCoef) + 0.5) / dCoef, System.Math.Ceiling((dValue * dCoef) - 0.5) / dCoef)
    End Function

    'ROUNDUP:0より大きい場合切り上げ, 0より小さい場合切り捨て
    Public Function ToRoundUp(ByVal dValue As Double, ByVal iDigits As Integer) As Double
        ' Moves the value away from zero at iDigits places. For example, 1.21 with 1 digit gives
        ' Ceiling(12.1) / 10 = 1.3, -1.21 gives Floor(-12.1) / 10 = -1.3, and zero stays zero.
        Dim dCoef As Double = System.Math.Pow(10, iDigits)

        Return If(dValue > 0, System.Math.Ceiling(dValue * dCoef) / dCoef, System.Math.Floor(dValue * dCoef) / dCoef)
    End Function
    ' ---- used by Variable_lib.vb ------------------------------------------------------
    ''' <summary>OFF/ON stored in limit, range_auto, lo0, dc_bias, trig_sync, ... Index into onoffStr.</summary>
    Enum _ONOFF
        OFF = _OFF      '0 = onoffStr(0) "OFF"
        [ON] = _ON      '1 = onoffStr(1) "ON"
    End Enum
    ''' <summary>Same meaning, used for temp_dc and meas_offset_dc (:DCR:TCOR, :DCR:ADJ).</summary>
    Enum _OFFON
        OFF = _OFF
        [ON] = _ON
    End Enum
    ''' <summary>para() slot values (index into paracmd / paralabel tables).</summary>
    Enum _PARAMETER
        ''' <summary>
        ''' These members take their values from PARAMETER, so renumbering PARAMETER moves them too.
        ''' </summary>
        NONE = PARAMETER.OFF    '0: slot not used
        Z_deg = PARAMETER.PH    '3: phase (deg), default 2nd parameter next to Z (=1)
    End Enum
    ''' <summary>Only InitBasicSetup writes Variable.wave; nothing reads it, so the value is free.</summary>
    Enum _WAVE
        TRI = 0
    End Enum
    ''' <summary>Only InitSweep writes Sweep.sub_source; nothing reads it.</summary>
    Enum _SWEEPSUB
        OFF = 0
    End Enum
    ''' <summary>Sweep.main_source for non-IM758X models = _SWEEP_MAIN / sweepmainStr order.</summary>
    Enum _SWEEPMAIN
        ''' <summary>
        ''' Each member is defined from _SWEEP_MAIN, so renumbering that enum changes these values
        ''' with it.
        ''' </summary>
        FREQ = _SWEEP_MAIN.FREQ     '0 Hz
        ZTD = _SWEEP_MAIN.V         '1 V   (IM758X centre/span allowed for sources 0 and 1 only)
        ZTR = _SWEEP_MAIN.CV        '2 V
        ZTL = _SWEEP_MAIN.CC        '3 A   (defaults 0.5 mA .. 10 mA)
        BUFF = _SWEEP_MAIN.DCBIAS   '4 V   (DC bias sweep, "source 4" in Form_Analyzer_Set)
    End Enum
    ''' <summary>Sweep.main_source / Sweep_IM758X index for IM758X = _SWEEP_MAIN_IM758X.</summary>
    Enum _SWEEPMAIN_IM758X
        FREQ = _SWEEP_MAIN_IM758X.FREQ  '0 MHz
        TRAN = _SWEEP_MAIN_IM758X.P     '1 dBm (defaults -1 .. +1)
        VOLT = _SWEEP_MAIN_IM758X.V     '2 mV  (defaults 0.399 .. 0.502 V)
        CURR = _SWEEP_MAIN_IM758X.I     '3 mA  (defaults 7.97 .. 10.04 mA)
    End Enum
    ''' <summary>Sweep.sweep_set_mode = Tab_ANA_sweeppoint index passed to SetSweepPoint.</summary>
    Enum _SWEEPSET
        ''' <summary>
        ''' The values, not the member names, carry the meaning: [STEP] is 0 (start/stop) and INTER
        ''' is 2 (start/step).
        ''' </summary>
        [STEP] = _SWEEPNOMMODE.START_STOP   '0 :LIST:STAR:STOP (+scale), tab 0
        CENT = _SWEEPNOMMODE.CENTER_SPAN    '1 :LIST:CENT, tab 1
        INTER = _SWEEPNOMMODE.START_STEP    '2 :LIST:STAR:STEP, tab 2
        LIST = _SWEEPNOMMODE.INTERVAL       '3 :LIST:INT (point + interval), tab 3
    End Enum
    ''' <summary>segmentsweep = index into segmentsweepStr.</summary>
    Enum _SEGMENTSWEEP
        SEGOFF = _SEGMENT_SWEEP._OFF        '0
        SEGON = _SEGMENT_SWEEP._ON          '1
        SEGLIST = _SEGMENT_SWEEP._INTERVAL  '2
    End Enum
    ''' <summary>sweep1_scale = index into log_linStr.</summary>
    Enum _GRAPHSCALE
        ''' <summary>
        ''' These are defined from LOG_LIN, so log_linStr indexes them in the same order.
        ''' </summary>
        LOG = LOG_LIN.LOG       '0
        LIN = LOG_LIN.LINEAR    '1
    End Enum
    ''' <summary>line_freq_dc = index into LineFreqCmdStr.</summary>
    Enum _LINEFREQ_DC
        FIFTY = _LINE_FREQ.HZ_50    '0
        SIXTY = _LINE_FREQ.HZ_60    '1
    End Enum

    ' ---- used by Form_Analyzer.vb -----------------------------------------------------
    ''' <summary>Always used as the full set 0..4 (the IM758X family); IM7582 stands for IM7587.</summary>
    Enum ModelIM758X
        IM7580 = _MODEL.IM7580A
        IM7581 = _MODEL.IM7581
        IM7583 = _MODEL.IM7583
        IM7585 = _MODEL.IM7585
        IM7582 = _MODEL.IM7587
    End Enum
    ''' <summary>STEPINDEX = list/interval set mode (all points share one sweep value, X = step no.).</summary>
    Enum SWEEPMODE
        STEPINDEX = _SWEEPNOMMODE.INTERVAL  '3 = _SWEEPSET.LIST
    End Enum
    ''' <summary>IM758X sweep source = _SWEEP_MAIN_IM758X (FREQ /1e6, OSC as read, BIAS and ALC x1000).</summary>
    Enum SWEEPSOURCE_IM758X
        FREQ = _SWEEP_MAIN_IM758X.FREQ  '0 MHz
        OSC = _SWEEP_MAIN_IM758X.P      '1 dBm
        BIAS = _SWEEP_MAIN_IM758X.V     '2 mV
        ALC = _SWEEP_MAIN_IM758X.I      '3 mA
    End Enum

    ' ---- used by Form_Analyzer_Set.vb (module-level constants, names do NOT match _MODEL) --
    Public Const IM3536 As Integer = _MODEL.IM7580A     '0  (freq shown "F4" MHz)
    ''' <summary>
    ''' These Integer constants share names with _MODEL members but not their values. Module members
    ''' are visible unqualified, so a bare IM3570 elsewhere gets this constant (1), while
    ''' _MODEL.IM3570 is 5 and LCR.IM3570 is 10.
    ''' </summary>
    Public Const IM3570 As Integer = _MODEL.IM7581      '1  (freq shown "F5" MHz)
    Public Const IM3523 As Integer = _MODEL.IM7583      '2  \
    Public Const IM3533 As Integer = _MODEL.IM7585      '3   > "F1" MHz; any permutation of 2..4
    Public Const IM3536U As Integer = _MODEL.IM7587     '4  /
    Public Const IMXX As Integer = _MODEL.IM353301      '8  FREQ source + start/stop tab only (cf. ForceANAset)
    Public Const IMPXX As Integer = _MODEL.IM3570       '5  LowZ shown, source free
    Public Const IM3522 As Integer = _MODEL.IM3523      '6  no DC bias, no LowZ = Variable_lib's IM3523 exclusions

    ' ---- used by Form_LCR_Set.vb (names do NOT match _MODEL; values as Form_LCR.vb's model checks) --
    Enum LCR
        ''' <summary>
        ''' A bare LCR in code refers to this enum type, so the LCR operating mode must be written
        ''' as _MODE.LCR.
        ''' </summary>
        IM7580 = _MODEL.IM7580A     '0 "F4" MHz
        IM7581 = _MODEL.IM7581      '1 "F5" MHz
        IM7583 = _MODEL.IM7583      '2 "F1" MHz
        IM7585 = _MODEL.IM7585      '3
        IM7587 = _MODEL.IM7587      '4
        IM3590 = _MODEL.IM3570      '5 no SYNC, DC level/limit editable, DC delay, no line freq
        IM3533 = _MODEL.IM3523      '6 no LOWZ, no DC bias, no DC LOWZ, no temp
        IM7136 = _MODEL.IM3533      '7 \  "F3" Hz; only used together in Form_LCR_Set's InitFreq,
        IM3536 = _MODEL.IM353301    '8  > any permutation of 7, 8, 10 behaves the same
        IM3570 = _MODEL.IM3590      '10/
        IM7129 = _MODEL.IM3536      '9 DC ADJ, fixed DC level 1 V, no temp
    End Enum
    ''' <summary>Variable.level for IM758X = _LEVEL_IM758X / levelStr_IM758X / levelunitStr_IM758X.</summary>
    Enum LEVEL_IM758X
        ''' <summary>
        ''' This differs from _LEVEL_IM758X only by the missing leading underscore in the type name,
        ''' and its members take that enum's values, so either can be compared with level.
        ''' </summary>
        POWER = _LEVEL_IM758X.P     '0 dBm
        VOLT = _LEVEL_IM758X.V      '1 mV (x1000 in the form)
        CURR = _LEVEL_IM758X.I      '2 mA (x1000 in the form)
    End Enum

End Module
