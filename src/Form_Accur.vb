' Estimates the accuracy of an entered reading and shows the lowest and highest values that the
' main and sub parameter could take. Load hides some controls, and InitSetting fills in defaults.
' After that, UpdateSetting and UpdateLabel enable and relabel the controls whenever the model,
' parameter or temperature-correction choice changes. Btn_Calc_Click checks the input with
' CheckSetting and copies every control into the g_ fields through GetSetting. It then either
' hands models 0..4 to an Accuracy_Base_IM758X object, or builds the figure from table lookups
' multiplied by level, speed, cable, DC bias and temperature coefficients. The impedance and phase
' bounds are converted back to the chosen parameter at four corners and shown as percentages and
' limits.
Imports System.Math

''' <summary>
''' Combo box indexes are used directly as model, parameter, range, cable and bias codes throughout
''' the class, so the item order in each combo box must stay in step with the enums and arrays
''' below.
''' </summary>
Public Class Form_Accur


    ''' <summary>Cbx_Model index = Variable.Model numbering (_MODEL); mirrors Form_MeasRange literals.</summary>
    Private Enum MODEL
        ''' <summary>
        ''' Every Select Case in the form treats the values 0..4 as one group: they take frequency
        ''' in MHz and level in dBm, and their accuracy comes from the Accuracy_IM758X classes
        ''' instead of the tables.
        ''' </summary>
        M7580A = 0          'IM7580A
        M7581 = 1           'IM7581
        M7583 = 2           'IM7583
        M7585 = 3           'IM7585
        M7587 = 4           'IM7587
        M4291B1 = 5         '_MODEL.IM3570 : 12 ranges (RangeVal_IM3570), 7 freq bands, "F2"
        M4291B2 = 6         '_MODEL.IM3523 : no DC bias, no temp adj, "Rdc" without T, "F3"
        IM3523 = 7          '_MODEL.IM3533   \ "F3", "Rdc - T";
        IM3536 = 8          '_MODEL.IM353301  > 7, 8, 10 interchangeable except for the
        M4291B1_ANA = 9     '_MODEL.IM3536 : 8 freq bands (TblZ_IM3536), up to 8 MHz, "F2"
        IM3536_W01 = 10     '_MODEL.IM3590   / cable groups {6,7} / {8,10}
    End Enum
    ''' <summary>Cbx_Para index = MainParaStr order = ConvToZPH/ConvToPara para.</summary>
    Private Enum MAIN_PARA
        ''' <summary>
        ''' The sub parameter for each index sits at the same position in SubParaStr, so Z pairs
        ''' with PH, Cs and Cp with D, Ls and Lp with Q, and Rdc with T.
        ''' </summary>
        Z = 0
        CS = 1
        CP = 2
        LS = 3
        LP = 4
        RDC = 5
    End Enum
    ''' <summary>Cbx_TempAdj (2 items); InitSetting selects 0 = no temperature correction.</summary>
    Private Enum TEMP_ADJ
        ''' <summary>
        ''' NOT_COEF disables UD_TempBase, UD_TempCoef and, for Rdc, the sub input box, and it makes
        ''' GetTempAdjCoef return 0.
        ''' </summary>
        NOT_COEF = 0
        COEF = 1
    End Enum
    ''' <summary>Cbx_DcBias (2 items); 0 = no bias (GetDCBiasCoef returns 1).</summary>
    Private Enum DCBIAS__IM3536_W01
        ''' <summary>
        ''' Only D1 tightens limits in CheckSettingRange, for example on range index 3 with cables
        ''' C_0 to C_2, where the limit drops from 1 MHz to 100 kHz.
        ''' </summary>
        D0 = 0
        D1 = 1
    End Enum
    ''' <summary>Passed as the MODEL argument of GetAllRangeStr2 (same literals as Form_MeasRange:
    ''' 5 = IM3570 12-range labels, 6 = IM3523S 10-range labels). Must not be 0..4, else
    ''' GetAllRangeStr2 returns Nothing and Items.AddRange throws.</summary>
    Private Enum RANGE
        _100ohm = 5
        _300ohm = 6
    End Enum
    ''' <summary>Cbx_Range index in the IM3570 list (used for M4291B1).</summary>
    Private Enum RMIN
        ''' <summary>
        ''' These values are thresholds, not lookups. GetBasicAccuracy switches formula at R1M, and
        ''' GetLevelCoef uses the smaller level term at or below R30kohm.
        ''' </summary>
        R30kohm = 7         '= _RANGE_R_IM3570.R_30K
        R1M = 9             '= _RANGE_R_IM3570.R_1M
    End Enum
    ''' <summary>R1M compared for M4291B1_ANA / other models (IM3523S list); R3kohm only for M4291B1 (IM3570 list).</summary>
    Private Enum RMIN_3523
        ''' <summary>
        ''' R1M is where GetBasicAccuracy switches from the range/Z form to the 10*Z/range form for
        ''' the 10-entry list. R3kohm bounds the ranges that get the doubled DC bias factor in
        ''' GetDCBiasCoef.
        ''' </summary>
        R3kohm = 5          '= _RANGE_R_IM3570.R_3K
        R1M = 7             '= _RANGE_R_IM3523S.R_1M
    End Enum
    ''' <summary>Compared for M4291B2 / IM3523 (IM3523S list).</summary>
    Private Enum RMIN_758X
        ''' <summary>
        ''' GetCableCoef uses R1M to choose the frequency divisor for cables C_2 and C_4.
        ''' </summary>
        R1M = 7             '= _RANGE_R_IM3523S.R_1M
    End Enum
    ''' <summary>CheckSettingRange (M4291B1_ANA only; its Cbx_Range shows the 10-entry IM3523S
    ''' list). Ranges present in that list take their index; 3k/30k/300k/3M do not exist in it
    ''' and get values outside 0..9 so they never match. Dead branch today (only models 0..4 offered).</summary>
    Private Enum RMIN_W01
        R100ohm = 3
        R10kohm = 5
        R100kohm = 6
        R1Mohm = 7
        R10Mohm = 8
        R100Mohm = 9
        R3kohm = 10
        R30kohm = 11
        R300kohm = 12
        R3Mohm = 13
    End Enum

    '■定数 
    Dim RangeVal_IM3570() As Double = _
        {0.1, 1, 10, 300, 1000, 3000, 10000, 30000, 100000, 1000000, 10000000, 100000000}
    ''' <summary>
    ''' Range values are in ohms, ascending, in the same order as the Cbx_Range labels.
    ''' RangeVal_IM3570 above is the 12-entry list used for M4291B1, and this one is the 10-entry
    ''' list for the other table-driven models. CalcRangeIndex picks the first entry above |Z|, and
    ''' GetBasicAccuracy uses the selected entry as the range nominal.
    ''' </summary>
    Dim RangeVal_IM3523S() As Double = _
        {0.1, 1, 10, 100, 1000, 10000, 100000, 1000000, 10000000, 100000000}
    ''' <summary>
    ''' These maps turn a Cbx_Range index into a table row by reversing the order, because the
    ''' accuracy tables list the highest range first. For example, combo index 4 (1000 ohm) becomes
    ''' row 7 in the 12-entry map and row 5 in RangeIndex_IM3523S.
    ''' </summary>
    Dim RangeIndex_IM3570() As Integer = _
        {11, 10, 9, 8, 7, 6, 5, 4, 3, 2, 1, 0}
    Dim RangeIndex_IM3523S() As Integer = _
        {9, 8, 7, 6, 5, 4, 3, 2, 1, 0}
    ''' <summary>
    ''' All six string arrays are indexed by the MAIN_PARA value. GetUnitStr chooses between the _JP
    ''' and _US unit sets according to Variable.aplilang.
    ''' </summary>
    Dim MainParaStr() As String = {"Z", "Cs", "Cp", "Ls", "Lp", "Rdc"}
    Dim SubParaStr() As String = {"PH", "D", "D", "Q", "Q", "T"}
    Dim MainUnitStr_JP() As String = {"Ω", "F", "F", "H", "H", "Ω"}
    Dim MainUnitStr_US() As String = {"ohm", "F", "F", "H", "H", "ohm"}
    Dim SubUnitStr_JP() As String = {"°", "", "", "", "", "℃"}
    Dim SubUnitStr_US() As String = {"deg", "", "", "", "", "deg C"}

    ''' <summary>
    ''' The values are Cbx_Cable indexes 0..3. GetCableCoef returns 0 for any index not listed,
    ''' which makes the product in GetMeasAccuracy 0 and stops Btn_Calc_Click without a message.
    ''' </summary>
    Private Enum ACCUR__CABLE
        C_0 = 0
        C_1 = 1
        C_2 = 2
        C_4 = 3
    End Enum
    ''' <summary>
    ''' ALL and MODEL rebuild the same controls. Only MODEL, PARA and TEMPADJ also run the
    ''' temperature-group block at the end of UpdateSetting, so after ALL the group stays disabled.
    ''' </summary>
    Private Enum UPDATE_MODE
        ALL = 0
        MODEL = 1
        PARA = 2
        TEMPADJ = 3
    End Enum
    ''' <summary>
    ''' _A and _B select the third table index. In GetBasicAccuracy, A is the constant term and B is
    ''' the term scaled by the range-to-impedance ratio.
    ''' </summary>
    Const _A As Integer = 0
    Const _B As Integer = 1
    ''' <summary>
    ''' INIT_FREQ also serves as the Hz-to-kHz divisor in GetCableCoef, and INIT_TEMP_BASE is used
    ''' as a divisor there as well. Changing these defaults therefore changes the cable formulas
    ''' too.
    ''' </summary>
    Const INIT_FREQ As Double = 1000.0
    Const INIT_FREQ_IM758X As Double = 1.0
    Const INIT_LEV As Double = 1.0
    Const INIT_LEV_DC As Double = 2.0
    Const INIT_LEV_IM758X As Double = 0.0
    ''' <summary>
    ''' GetTempCoef also uses INIT_TEMP as its reference: outside 18..28 the factor grows by 0.1 for
    ''' each degree away from 23.
    ''' </summary>
    Const INIT_TEMP As Double = 23.0
    Const INIT_TEMP_BASE As Double = 20.0
    ''' <summary>
    ''' GetTempAdjCoef scales the rounded coefficient by 0.00001, so 3930 becomes 0.0393.
    ''' </summary>
    Const INIT_TEMP_COEF As Double = 3930.0

    ''' <summary>
    ''' Each table is indexed as (row from GetRangeIndex, column from Variable_lib.GetFreqIndex,
    ''' _A or _B). Rows run opposite to RangeVal because of the RangeIndex maps. A pair of -1.0
    ''' marks a range and frequency that has no figure; GetBasicAccuracy reports it as
    ''' ErrFreqOrRange and returns -1. This table has 12 rows and 7 columns, so it must match
    ''' RangeVal_IM3570 and the column count GetFreqIndex gives for this model.
    ''' </summary>
    Dim TblZ_IM3570(,,) As Double = { _
         {{4.0, 6.0}, {6.0, 5.0}, _
         {3.0, 2.0}, {3.0, 2.0}, {8.0, 4.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
         {{0.5, 0.3}, {0.8, 1.0}, _
         {0.5, 0.3}, {0.5, 0.3}, {1.0, 0.7}, {3.0, 2.0}, {-1.0, -1.0}}, _
         {{0.2, 0.1}, {0.4, 0.08}, _
         {0.3, 0.05}, {0.3, 0.05}, {0.3, 0.08}, {1.0, 0.5}, {2.0, 1.0}}, _
         {{0.1, 0.01}, {0.3, 0.01}, _
         {0.2, 0.01}, {0.15, 0.01}, {0.25, 0.04}, {0.4, 0.3}, {2.0, 0.5}}, _
         {{0.1, 0.01}, {0.3, 0.01}, _
         {0.2, 0.005}, {0.12, 0.005}, {0.25, 0.01}, {0.4, 0.05}, {2.0, 0.1}}, _
         {{0.1, 0.01}, {0.3, 0.01}, _
         {0.2, 0.01}, {0.12, 0.005}, {0.2, 0.02}, {0.3, 0.03}, {1.5, 0.2}}, _
         {{0.1, 0.01}, {0.3, 0.02}, _
         {0.2, 0.005}, {0.12, 0.005}, {0.2, 0.005}, {0.3, 0.01}, {1.5, 0.02}}, _
         {{0.1, 0.01}, {0.3, 0.02}, _
         {0.2, 0.01}, {0.1, 0.005}, {0.2, 0.01}, {0.3, 0.01}, {1.5, 0.01}}, _
         {{0.1, 0.02}, {0.4, 0.02}, _
         {0.3, 0.02}, {0.08, 0.02}, {0.2, 0.02}, {0.3, 0.03}, {1.5, 0.05}}, _
         {{0.2, 0.15}, {0.5, 0.2}, _
         {0.4, 0.05}, {0.3, 0.05}, {0.3, 0.05}, {0.4, 0.2}, {2.0, 1.5}}, _
         {{0.3, 0.3}, {2.0, 1.0}, _
         {0.6, 0.3}, {0.4, 0.3}, {0.4, 0.3}, {1.0, 1.0}, {3.0, 3.0}}, _
         {{3.0, 2.0}, {10.0, 10.0}, _
         {3.0, 3.0}, {3.0, 2.0}, {2.0, 2.0}, {4.0, 3.0}, {-1.0, -1.0}}}

    ''' <summary>
    ''' This table has the same 12 by 7 shape and row order as TblZ_IM3570, and its terms are added
    ''' to and subtracted from g_PH. Column 0 is {0,0} in every row, so a frequency in that band
    ''' gives a basic phase accuracy of 0, which Btn_Calc_Click treats as a stop.
    ''' </summary>
    Dim TblPH_IM3570(,,) As Double = { _
         {{0.0, 0.0}, {5.0, 3.0}, _
         {2.0, 2.0}, {2.0, 2.0}, {3.0, 2.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
         {{0.0, 0.0}, {0.8, 0.5}, _
         {0.4, 0.2}, {0.4, 0.2}, {1.0, 0.2}, {3.0, 1.0}, {-1.0, -1.0}}, _
         {{0.0, 0.0}, {0.3, 0.08}, _
         {0.2, 0.02}, {0.2, 0.02}, {0.3, 0.08}, {1.0, 0.5}, {2.0, 1.0}}, _
         {{0.0, 0.0}, {0.3, 0.01}, _
         {0.1, 0.01}, {0.1, 0.01}, {0.2, 0.02}, {0.3, 0.3}, {2.0, 0.3}}, _
         {{0.0, 0.0}, {0.3, 0.01}, _
         {0.1, 0.003}, {0.08, 0.003}, {0.15, 0.005}, {0.3, 0.03}, {2.0, 0.1}}, _
         {{0.0, 0.0}, {0.3, 0.01}, _
         {0.1, 0.005}, {0.08, 0.002}, {0.08, 0.02}, {0.2, 0.05}, {1.0, 0.2}}, _
         {{0.0, 0.0}, {0.2, 0.01}, _
         {0.1, 0.002}, {0.08, 0.002}, {0.08, 0.005}, {0.15, 0.01}, {1.0, 0.03}}, _
         {{0.0, 0.0}, {0.2, 0.01}, _
         {0.1, 0.005}, {0.08, 0.002}, {0.08, 0.01}, {0.15, 0.01}, {1.0, 0.01}}, _
         {{0.0, 0.0}, {0.2, 0.01}, _
         {0.15, 0.01}, {0.05, 0.01}, {0.08, 0.02}, {0.15, 0.02}, {1.0, 0.05}}, _
         {{0.0, 0.0}, {0.3, 0.1}, _
         {0.3, 0.03}, {0.15, 0.03}, {0.15, 0.03}, {0.3, 0.1}, {2.0, 1.0}}, _
         {{0.0, 0.0}, {1.0, 0.6}, _
         {0.5, 0.2}, {0.25, 0.2}, {0.25, 0.2}, {0.7, 0.5}, {3.0, 2.0}}, _
         {{0.0, 0.0}, {6.0, 6.0}, _
         {2.0, 2.0}, {2.0, 1.5}, {2.0, 1.5}, {3.0, 4.0}, {-1.0, -1.0}}}

    ''' <summary>
    ''' This table has 10 rows by 6 columns, matching RangeVal_IM3523S. It serves every table-driven
    ''' model except M4291B1 and M4291B1_ANA.
    ''' </summary>
    Dim TblZ_IM3523S(,,) As Double = { _
         {{1.0, 1.0}, {6.0, 5.0}, _
         {3.0, 2.0}, {3.0, 2.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
         {{0.5, 0.3}, {0.8, 1.0}, _
         {0.5, 0.3}, {0.5, 0.3}, {3.0, 2.0}, {-1.0, -1.0}}, _
         {{0.2, 0.1}, {0.4, 0.08}, _
         {0.3, 0.05}, {0.3, 0.05}, {0.7, 0.08}, {1.0, 0.5}}, _
         {{0.1, 0.01}, {0.3, 0.03}, _
         {0.2, 0.03}, {0.15, 0.02}, {0.25, 0.04}, {0.4, 0.3}}, _
         {{0.1, 0.01}, {0.3, 0.025}, _
         {0.2, 0.025}, {0.05, 0.02}, {0.2, 0.025}, {0.3, 0.03}}, _
         {{0.1, 0.01}, {0.3, 0.02}, _
         {0.2, 0.02}, {0.15, 0.02}, {0.2, 0.02}, {0.3, 0.02}}, _
         {{0.1, 0.02}, {0.4, 0.02}, _
         {0.3, 0.02}, {0.15, 0.02}, {0.2, 0.02}, {0.3, 0.03}}, _
         {{0.2, 0.15}, {0.5, 0.2}, _
         {0.4, 0.05}, {0.3, 0.05}, {0.3, 0.05}, {0.4, 0.2}}, _
         {{0.3, 0.3}, {2.0, 1.0}, _
         {0.6, 0.3}, {0.4, 0.3}, {0.4, 0.3}, {1.0, 1.0}}, _
         {{3.0, 3.0}, {10.0, 10.0}, _
         {3.0, 3.0}, {3.0, 2.0}, {2.0, 2.0}, {4.0, 3.0}}}

    ''' <summary>
    ''' Phase counterpart of TblZ_IM3523S with the same 10 by 6 shape. Column 0 is {0,0} in every
    ''' row, as in the other phase tables.
    ''' </summary>
    Dim TblPH_IM3523S(,,) As Double = { _
         {{0.0, 0.0}, {5.0, 3.0}, _
         {2.0, 2.0}, {2.0, 2.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
         {{0.0, 0.0}, {0.8, 0.5}, _
         {0.4, 0.2}, {0.4, 0.2}, {2.0, 2.0}, {-1.0, -1.0}}, _
         {{0.0, 0.0}, {0.3, 0.08}, _
         {0.2, 0.02}, {0.2, 0.02}, {1.5, 0.08}, {3.0, 0.5}}, _
         {{0.0, 0.0}, {0.3, 0.02}, _
         {0.1, 0.02}, {0.1, 0.015}, {0.4, 0.02}, {1.2, 0.3}}, _
         {{0.0, 0.0}, {0.3, 0.02}, _
         {0.1, 0.02}, {0.03, 0.02}, {0.4, 0.02}, {0.6, 0.05}}, _
         {{0.0, 0.0}, {0.2, 0.02}, _
         {0.1, 0.02}, {0.08, 0.02}, {0.4, 0.02}, {0.6, 0.02}}, _
         {{0.0, 0.0}, {0.2, 0.01}, _
         {0.15, 0.01}, {0.1, 0.01}, {0.4, 0.02}, {0.6, 0.02}}, _
         {{0.0, 0.0}, {0.3, 0.1}, _
         {0.3, 0.03}, {0.15, 0.03}, {0.75, 0.05}, {1.5, 0.1}}, _
         {{0.0, 0.0}, {1.0, 0.6}, _
         {0.5, 0.2}, {0.25, 0.2}, {1.0, 0.2}, {2.0, 0.5}}, _
         {{0.0, 0.0}, {6.0, 6.0}, _
         {2.0, 2.0}, {2.0, 1.5}, {2.0, 1.5}, {3.0, 4.0}}}

    ''' <summary>
    ''' This table has 10 rows by 8 columns and is read only for M4291B1_ANA. Its rows are chosen
    ''' through RangeIndex_IM3523S, so it must stay aligned with the 10-entry range list and with
    ''' the column index GetFreqIndex gives for that model.
    ''' </summary>
    Dim TblZ_IM3536(,,) As Double = { _
     {{1.0, 1.0}, {6.0, 5.0}, _
     {3.0, 2.0}, {3.0, 2.0}, {-1.0, -1.0}, {-1.0, -1.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
     {{0.5, 0.3}, {0.8, 1.0}, _
     {0.5, 0.3}, {0.5, 0.3}, {2.0, 1.0}, {-1.0, -1.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
     {{0.2, 0.1}, {0.4, 0.08}, _
     {0.3, 0.05}, {0.3, 0.05}, {0.5, 0.1}, {3.0, 0.5}, {-1.0, -1.0}, {-1.0, -1.0}}, _
     {{0.1, 0.01}, {0.3, 0.03}, _
     {0.2, 0.03}, {0.2, 0.03}, {0.25, 0.04}, {1.0, 0.3}, {2.0, 0.5}, {2.0, 0.5}}, _
     {{0.1, 0.01}, {0.3, 0.03}, _
     {0.2, 0.02}, {0.05, 0.02}, {0.3, 0.02}, {0.5, 0.05}, {2.0, 0.5}, {2.0, 0.5}}, _
     {{0.1, 0.01}, {0.3, 0.02}, _
     {0.2, 0.02}, {0.2, 0.02}, {0.2, 0.02}, {0.4, 0.02}, {1.5, 0.2}, {1.5, 0.2}}, _
     {{0.1, 0.02}, {0.3, 0.02}, _
     {0.2, 0.02}, {0.2, 0.02}, {0.2, 0.02}, {0.5, 0.03}, {1.5, 0.2}, {1.5, 0.2}}, _
     {{0.2, 0.15}, {0.5, 0.1}, _
     {0.4, 0.05}, {0.4, 0.05}, {0.4, 0.05}, {0.8, 0.1}, {2.0, 1.5}, {2.0, 1.5}}, _
     {{0.3, 0.3}, {1.5, 1.0}, _
     {1.0, 0.3}, {1.0, 0.3}, {1.0, 0.3}, {1.5, 1.0}, {3.0, 3.0}, {3.0, 3.0}}, _
     {{1.0, 1.0}, {8.0, 8.0}, _
     {5.0, 4.0}, {3.0, 2.0}, {2.0, 2.0}, {4.0, 3.0}, {-1.0, -1.0}, {-1.0, -1.0}}}

    ''' <summary>
    ''' Phase counterpart of TblZ_IM3536 with the same 10 by 8 shape and the same -1 pattern for
    ''' missing range and frequency pairs.
    ''' </summary>
    Dim TblPH_IM3536(,,) As Double = { _
     {{0.0, 0.0}, {5.0, 3.0}, _
     {2.0, 2.0}, {2.0, 2.0}, {-1.0, -1.0}, {-1.0, -1.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
     {{0.0, 0.0}, {0.8, 0.5}, _
     {0.4, 0.2}, {0.4, 0.2}, {2.0, 1.0}, {-1.0, -1.0}, {-1.0, -1.0}, {-1.0, -1.0}}, _
     {{0.0, 0.0}, {0.3, 0.08}, _
     {0.2, 0.02}, {0.2, 0.02}, {0.6, 0.1}, {3.0, 0.5}, {-1.0, -1.0}, {-1.0, -1.0}}, _
     {{0.0, 0.0}, {0.2, 0.02}, _
     {0.1, 0.02}, {0.1, 0.02}, {0.2, 0.02}, {1.0, 0.3}, {2.0, 0.3}, {2.0, 0.3}}, _
     {{0.0, 0.0}, {0.2, 0.02}, _
     {0.1, 0.02}, {0.03, 0.02}, {0.2, 0.02}, {0.5, 0.05}, {1.5, 0.3}, {1.5, 0.3}}, _
     {{0.0, 0.0}, {0.2, 0.01}, _
     {0.1, 0.02}, {0.1, 0.02}, {0.15, 0.02}, {0.4, 0.02}, {1.5, 0.2}, {1.5, 0.2}}, _
     {{0.0, 0.0}, {0.2, 0.01}, _
     {0.15, 0.01}, {0.1, 0.01}, {0.15, 0.02}, {0.5, 0.03}, {1.5, 0.2}, {1.5, 0.2}}, _
     {{0.0, 0.0}, {0.3, 0.1}, _
     {0.3, 0.03}, {0.3, 0.03}, {0.3, 0.03}, {0.5, 0.05}, {2.0, 1.0}, {2.0, 1.0}}, _
     {{0.0, 0.0}, {0.8, 0.5}, _
     {0.5, 0.2}, {0.5, 0.2}, {0.5, 0.2}, {0.7, 0.5}, {3.0, 2.0}, {3.0, 2.0}}, _
     {{0.0, 0.0}, {5.0, 4.0}, _
     {3.0, 2.0}, {2.0, 1.5}, {2.0, 1.5}, {3.0, 4.0}, {-1.0, -1.0}, {-1.0, -1.0}}}


    '■変数 
    Dim g_Model As Integer
    ''' <summary>
    ''' The g_ fields are a snapshot written by GetSetting before each calculation, and the
    ''' coefficient helpers read them rather than the controls. GetA, GetB, GetRangeIndex and
    ''' GetTempAdjCoef still read Cbx_Model, Cbx_Para or Cbx_TempAdj directly, so the controls must
    ''' not change between GetSetting and the end of Btn_Calc_Click.
    ''' </summary>
    Dim g_Para As Integer
    ''' <summary>
    ''' g_Freq is held in Hz for every model: GetSetting multiplies the MHz entry of models 0..4 by
    ''' 1e6, and stores 0 for Rdc.
    ''' </summary>
    Dim g_Freq As Double
    ''' <summary>
    ''' g_Lev is in volts or dBm depending on the model, and it is used as a divisor in GetLevelCoef
    ''' and GetDCBiasCoef.
    ''' </summary>
    Dim g_Lev As Double
    Dim g_Range As Integer
    Dim g_Speed As Integer
    Dim g_Cable As Integer
    Dim g_DcBias As Integer
    ''' <summary>
    ''' g_Temp holds whole degrees, because GetSetting rounds UD_Temp away from zero (22.5 becomes
    ''' 23). GetTempCoef and GetTempAdjCoef compare it with 18 and 28.
    ''' </summary>
    Dim g_Temp As Integer
    Dim g_TempAdj As Integer
    Dim g_TempBase As Double
    ''' <summary>
    ''' g_TempCoef is an integer coefficient that GetTempAdjCoef scales by 0.00001.
    ''' </summary>
    Dim g_TempCoef As Integer
    ''' <summary>
    ''' These hold the entered main and sub readings. For Rdc the sub value is a temperature, which
    ''' GetTempAdjCoef uses in its formula.
    ''' </summary>
    Dim g_MeasMain As Double
    Dim g_MeasSub As Double
    ''' <summary>
    ''' g_Z and g_PH are read after ConvToZPH as the impedance and phase of the reading.
    ''' GetBasicAccuracy divides by g_Z, and GetMaxMinValue widens both into the bound fields below.
    ''' </summary>
    Dim g_Z As Double = 0.0
    Dim g_PH As Double = 0.0
    ''' <summary>
    ''' The four corner ConvToPara calls in Btn_Calc_Click read these bounds, and CalcMaxMin_Q and
    ''' CalcMaxMin_D read the phase pair.
    ''' </summary>
    Dim g_Zmin As Double = 0.0
    Dim g_Zmax As Double = 0.0
    Dim g_PHmin As Double = 0.0
    Dim g_PHmax As Double = 0.0

    ''' <summary>
    ''' Hides the range, cable, DC bias and temperature controls and moves the level label and box
    ''' into the cable slot. It then runs InitSetting, UpdateSetting(ALL) and UpdateLabel in that
    ''' order, because UpdateSetting reads the model index that InitSetting selects and UpdateLabel
    ''' reads the parameter index that UpdateSetting resets.
    ''' </summary>
    Private Sub Form_Accur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

        'フォームのアイコン設定 
        If Variable_lib.IsModel35XX Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If

        'RANGE 関連
        Label2.Visible = False
        Cbx_Range.Visible = False
        Btn_Range_Auto.Visible = False

        'CABLE 関連 
        Label7.Visible = False
        Cbx_Cable.Visible = False

        'DC BIAS 関連
        Label8.Visible = False
        Cbx_DcBias.Visible = False

        'TEMPERATURE 
        Label9.Visible = False
        UD_Temp.Visible = False

        '温度確度調整の初期設定 
        Gbx_Temp.Visible = False

        ' The level row takes the hidden cable row's screen position, so Label7 and Cbx_Cable must
        ' keep their designer locations for the layout to line up.
        Label5.Location = Label7.Location
        Tbx_Level.Location = Cbx_Cable.Location

        InitSetting()
        UpdateSetting(UPDATE_MODE.ALL)
        UpdateLabel()

    End Sub

    ''' <summary>
    ''' Fills the model list with the five names for indexes 0..4 and selects index 4. Because the
    ''' form is not shown yet, CanFocus is False and the SelectedIndexChanged handlers do nothing
    ''' here, which is why Load must call UpdateSetting(ALL) and UpdateLabel afterwards.
    ''' </summary>
    Private Sub InitSetting()

        'Initialize Variable 
        Dim ModelStr(4) As String
        ModelStr(0) = "IM7580A"
        ModelStr(1) = "IM7581"
        ModelStr(2) = "IM7583"
        ModelStr(3) = "IM7585"
        ModelStr(4) = "IM7587"

        ' Variable.Model is stored outside this form, so opening the form sets it to M7587 before
        ' the combo box is filled.
        Variable.Model = MODEL.M7587
        Cbx_Model.Items.Clear()
        Cbx_Model.Items.AddRange(ModelStr)
        Cbx_Model.SelectedIndex = Variable.Model

        Cbx_Para.SelectedIndex = 0
        Tbx_Level.Text = Functions.ValueToString(INIT_LEV, "F3")
        ' Speed index 1 gives the coefficient 4 from coef_4291B1 and 3 from coef_3536 in
        ' GetSpeedCoef.
        Cbx_Speed.SelectedIndex = 1
        Cbx_Cable.SelectedIndex = 0
        Cbx_DcBias.SelectedIndex = 0

        '温度確度調整の初期設定 
        UD_Temp.Value = CDec(INIT_TEMP)
        Cbx_TempAdj.SelectedIndex = 0
        UD_TempBase.Value = CDec(INIT_TEMP_BASE)
        UD_TempCoef.Value = CDec(INIT_TEMP_COEF)

        ' The default main reading is 1000 with sub 0, which gives ConvToZPH a nonzero value to
        ' start from.
        Tbx_ParaMain.Text = Functions.ValueToString(INIT_FREQ, "F4")
        Tbx_ParaSub.Text = Functions.ValueToString(0.0, "F3")

    End Sub

    ''' <summary>
    ''' Enables, relabels and resets controls for the current model (ALL, MODEL) or parameter
    ''' (PARA). For MODEL, PARA and TEMPADJ it then decides whether the temperature-correction group
    ''' is usable. Setting Cbx_Para.SelectedIndex to 0 after clearing the list raises
    ''' SelectedIndexChanged, so once the form is shown a model change also runs the PARA path and
    ''' UpdateLabel inside this call.
    ''' </summary>
    Private Sub UpdateSetting(ByVal UpdateMode As Integer)

        Dim ParaStr As String = ""

        If UpdateMode = UPDATE_MODE.ALL Or UpdateMode = UPDATE_MODE.MODEL Then

            'Update Para 
            Cbx_Para.Items.Clear()
            For ii As Integer = 0 To MainParaStr.Length - 1
                ' Item 5 is Rdc. Models 0..6 and 9 list it alone, while models 7, 8 and 10 list it
                ' as "Rdc - T".
                If ii = 5 Then
                    Select Case Cbx_Model.SelectedIndex
                        Case MODEL.M7580A _
                        , MODEL.M7581 _
                        , MODEL.M7583 _
                        , MODEL.M7585 _
                        , MODEL.M7587 _
                        , MODEL.M4291B1 _
                        , MODEL.M4291B2 _
                        , MODEL.M4291B1_ANA
                            ParaStr = MainParaStr(ii)
                        Case Else
                            ParaStr = MainParaStr(ii) & " - " & SubParaStr(ii)
                    End Select
                Else
                    ParaStr = MainParaStr(ii) & " - " & SubParaStr(ii)
                End If
                Cbx_Para.Items.Add(ParaStr)
            Next ii
            Cbx_Para.SelectedIndex = 0

            'Update Freq 
            Select Case Cbx_Model.SelectedIndex
                Case MODEL.M4291B1, MODEL.M4291B1_ANA
                    Label4.Text = "FREQ (Hz)"
                    Tbx_Freq.Text = Functions.ValueToString(INIT_FREQ, "F2")
                Case MODEL.M4291B2, MODEL.IM3523, MODEL.IM3536, MODEL.IM3536_W01
                    Label4.Text = "FREQ (Hz)"
                    Tbx_Freq.Text = Functions.ValueToString(INIT_FREQ, "F3")
                Case MODEL.M7580A
                    Label4.Text = "FREQ (MHz)"
                    Tbx_Freq.Text = Functions.ValueToString(INIT_FREQ_IM758X, "F4")
                Case MODEL.M7581
                    Label4.Text = "FREQ (MHz)"
                    Tbx_Freq.Text = Functions.ValueToString(INIT_FREQ_IM758X, "F5")
                Case MODEL.M7583, MODEL.M7585, MODEL.M7587
                    Label4.Text = "FREQ (MHz)"
                    Tbx_Freq.Text = Functions.ValueToString(INIT_FREQ_IM758X, "F1")
            End Select

            'Update Range 
            Select Case Cbx_Model.SelectedIndex
                ' Models 0..4 get the 12-label list, but the box is locked at index 0, because
                ' their accuracy object's SetParameter takes only frequency, level and speed.
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587 '(Freqの値によって変わるだけなので) 
                    Cbx_Range.Items.Clear()
                    Cbx_Range.Items.AddRange(Variable_lib.GetAllRangeStr2(RANGE._100ohm))
                    Cbx_Range.SelectedIndex = 0
                    Cbx_Range.Enabled = False
                    Btn_Range_Auto.Enabled = False
                Case MODEL.M4291B1
                    Cbx_Range.Items.Clear()
                    Cbx_Range.Items.AddRange(Variable_lib.GetAllRangeStr2(RANGE._100ohm))
                    ' Index 4 is 1000 ohm in both lists, RangeVal_IM3570(4) and
                    ' RangeVal_IM3523S(4).
                    Cbx_Range.SelectedIndex = 4
                    Cbx_Range.Enabled = True
                    Btn_Range_Auto.Enabled = True
                Case Else
                    Cbx_Range.Items.Clear()
                    Cbx_Range.Items.AddRange(Variable_lib.GetAllRangeStr2(RANGE._300ohm))
                    Cbx_Range.SelectedIndex = 4
                    Cbx_Range.Enabled = True
                    Btn_Range_Auto.Enabled = True
            End Select

            'Update Level 
            Select Case Cbx_Model.SelectedIndex
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587
                    Label5.Text = "LEVEL (dBm)"
                    Tbx_Level.Text = Functions.ValueToString(INIT_LEV_IM758X, "F1")
                Case Else
                    Label5.Text = "LEVEL (V)"
                    Tbx_Level.Text = Functions.ValueToString(INIT_LEV, "F3")
            End Select
            Tbx_Level.Enabled = True

            'Update Cable 
            Select Case Cbx_Model.SelectedIndex
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587
                    Cbx_Cable.Enabled = False
                Case Else
                    Cbx_Cable.Enabled = True
            End Select

            'Update DC Bias 
            Select Case Cbx_Model.SelectedIndex
                ' For models 0..4 and M4291B2, DC bias is forced to index 0 and locked, so
                ' GetDCBiasCoef returns 1 for them.
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587, MODEL.M4291B2
                    Cbx_DcBias.SelectedIndex = 0
                    Cbx_DcBias.Enabled = False
                Case Else
                    Cbx_DcBias.Enabled = True
            End Select

            'Update Temperature 
            Select Case Cbx_Model.SelectedIndex
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587
                    UD_Temp.Enabled = False
                Case Else
                    UD_Temp.Enabled = True
            End Select

            '温度確度調整の設定 
            Gbx_Temp.Enabled = False

        ElseIf UpdateMode = UPDATE_MODE.PARA Then

            'Update Freq
            If Cbx_Para.SelectedIndex = MAIN_PARA.RDC Then
                ' Rdc takes no frequency; GetSetting stores 0 for it whatever the box holds.
                Tbx_Freq.Enabled = False
            Else
                Tbx_Freq.Enabled = True
            End If

            'Update Level 
            If Cbx_Para.SelectedIndex = MAIN_PARA.RDC Then
                ' For Rdc the level box is reset: models 0..4 lock it at 0 dBm, M4291B1 keeps an
                ' editable 1 V, and the rest lock it at 2 V. CheckLev skips its range test for
                ' every Rdc case except M4291B1.
                Select Case Cbx_Model.SelectedIndex
                    Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587
                        Tbx_Level.Text = Functions.ValueToString(INIT_LEV_IM758X, "F1")
                        Tbx_Level.Enabled = False
                    Case MODEL.M4291B1
                        Tbx_Level.Text = Functions.ValueToString(INIT_LEV, "F3")
                        Tbx_Level.Enabled = True
                    Case Else
                        Tbx_Level.Text = Functions.ValueToString(INIT_LEV_DC, "F3")
                        Tbx_Level.Enabled = False
                End Select
            Else
                Select Case Cbx_Model.SelectedIndex
                    Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587
                        Tbx_Level.Text = Functions.ValueToString(INIT_LEV_IM758X, "F1")
                        Tbx_Level.Enabled = True
                    Case Else
                        Tbx_Level.Text = Functions.ValueToString(INIT_LEV, "F3")
                        Tbx_Level.Enabled = True
                End Select
            End If

            'Update Speed 
            If Cbx_Para.SelectedIndex = MAIN_PARA.RDC Then
                Select Case Cbx_Model.SelectedIndex
                    Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587
                        Cbx_Speed.Enabled = False
                    Case Else
                        Cbx_Speed.Enabled = True
                End Select
            Else
                Cbx_Speed.Enabled = True
            End If

            'Update DC Bias 
            Select Case Cbx_Model.SelectedIndex
                ' The branch is empty because these models already had the bias box locked by the
                ' MODEL path. All other models lock bias at 0 only while Rdc is selected.
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587, MODEL.M4291B2
                Case Else
                    If Cbx_Para.SelectedIndex = MAIN_PARA.RDC Then
                        Cbx_DcBias.SelectedIndex = 0
                        Cbx_DcBias.Enabled = False
                    Else
                        Cbx_DcBias.Enabled = True
                    End If
            End Select

        End If

        If UpdateMode = UPDATE_MODE.MODEL _
        Or UpdateMode = UPDATE_MODE.PARA _
        Or UpdateMode = UPDATE_MODE.TEMPADJ Then

            '温度確度調整の設定 
            Select Case Cbx_Model.SelectedIndex
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587 _
                , MODEL.M4291B1, MODEL.M4291B2
                    Gbx_Temp.Enabled = False
                Case Else '( IM3523, IM3536, IM3536_W01, M4291B1_ANA の時 ) 
                    ' The group is usable only for models 7..10 with Rdc selected. Inside it, the
                    ' base and coefficient boxes follow Cbx_TempAdj.
                    If Not Cbx_Para.SelectedIndex = MAIN_PARA.RDC Then
                        Gbx_Temp.Enabled = False
                    Else
                        Gbx_Temp.Enabled = True
                        If Cbx_TempAdj.SelectedIndex = TEMP_ADJ.NOT_COEF Then
                            UD_TempBase.Enabled = False
                            UD_TempCoef.Enabled = False
                        Else
                            UD_TempBase.Enabled = True
                            UD_TempCoef.Enabled = True
                        End If
                    End If
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Sets the result labels and units from the selected parameter index and shows or hides the
    ''' sub rows. It reads Cbx_Para directly, so it must run after UpdateSetting has refilled the
    ''' list and selected an index.
    ''' </summary>
    Private Sub UpdateLabel()

        Dim MainPara As Integer = Cbx_Para.SelectedIndex

        'Main Parameter
        Lbl_ParaMain.Text = MainParaStr(MainPara) & " ="
        Lbl_MainUnit.Text = GetUnitStr(True, MainPara)
        Lbl_ParaMain2.Text = MainParaStr(MainPara) & " ="
        Lbl_MainUnit2.Text = "%"
        Lbl_MainUnit3.Text = "%"

        'Sub Parameter
        Lbl_ParaSub.Text = SubParaStr(MainPara) & " ="
        Lbl_SubUnit.Text = GetUnitStr(False, MainPara)
        Lbl_ParaSub2.Text = SubParaStr(MainPara) & " ="
        Lbl_SubUnit2.Text = GetUnitStr(False, MainPara)
        Lbl_SubUnit3.Text = GetUnitStr(False, MainPara)
        ' Indexes 3 and 4 are Ls and Lp, whose sub limits are labelled OVER and UNDER instead of
        ' MIN and MAX.
        If Cbx_Para.SelectedIndex = 3 Or Cbx_Para.SelectedIndex = 4 Then
            Lbl_MINSub.Text = "OVER"
            Lbl_MAXSub.Text = "UNDER"
        Else
            Lbl_MINSub.Text = "MIN"
            Lbl_MAXSub.Text = "MAX"
        End If

        ' For Rdc the sub result rows are always hidden. The sub input stays visible as a
        ' temperature entry for models 7..10, and it is editable only when temperature correction
        ' is on.
        If Cbx_Para.SelectedIndex = MAIN_PARA.RDC Then
            Select Case Cbx_Model.SelectedIndex
                Case MODEL.M7580A, MODEL.M7581, MODEL.M7583, MODEL.M7585, MODEL.M7587 _
                , MODEL.M4291B1, MODEL.M4291B2
                    Lbl_ParaSub.Visible = False
                    Tbx_ParaSub.Visible = False
                    Lbl_SubUnit.Visible = False
                Case Else
                    Lbl_ParaSub.Visible = True
                    Tbx_ParaSub.Visible = True
                    Lbl_SubUnit.Visible = True
                    If Cbx_TempAdj.SelectedIndex = TEMP_ADJ.NOT_COEF Then
                        Tbx_ParaSub.Enabled = False
                    Else
                        Tbx_ParaSub.Enabled = True
                    End If
            End Select
            Lbl_ParaSub2.Visible = False
            Lbl_MINSub.Visible = False
            Lbl_MAXSub.Visible = False
            Txt_SubValMin.Visible = False
            Txt_SubValMax.Visible = False
            Lbl_SubUnit2.Visible = False
            Lbl_SubUnit3.Visible = False
        Else
            Lbl_ParaSub.Visible = True
            Tbx_ParaSub.Visible = True
            Lbl_SubUnit.Visible = True
            Tbx_ParaSub.Enabled = True
            Lbl_ParaSub2.Visible = True
            Lbl_MINSub.Visible = True
            Lbl_MAXSub.Visible = True
            Txt_SubValMin.Visible = True
            Txt_SubValMax.Visible = True
            Lbl_SubUnit2.Visible = True
            Lbl_SubUnit3.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The CanFocus test keeps this handler idle while InitSetting sets the index before the form
    ''' is shown. After that it keeps Variable.Model equal to the combo index and rebuilds the
    ''' dependent controls.
    ''' </summary>
    Private Sub Cbx_Model_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Cbx_Model.SelectedIndexChanged
        If Me.CanFocus Then
            Variable.Model = Cbx_Model.SelectedIndex
            UpdateSetting(UPDATE_MODE.MODEL)
            UpdateLabel()
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Runs the parameter-dependent part of UpdateSetting and then refreshes the labels, with the
    ''' same guard as the model handler.
    ''' </summary>
    Private Sub Cbx_Para_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Cbx_Para.SelectedIndexChanged
        If Me.CanFocus Then
            UpdateSetting(UPDATE_MODE.PARA)
            UpdateLabel()
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Runs only the temperature-group block of UpdateSetting, then UpdateLabel, which enables or
    ''' disables the Rdc temperature input.
    ''' </summary>
    Private Sub Cbx_TempAdj_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Cbx_TempAdj.SelectedIndexChanged
        If Me.CanFocus Then
            UpdateSetting(UPDATE_MODE.TEMPADJ)
            UpdateLabel()
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Runs every check even after one fails, showing one message box per failure, and returns
    ''' False if any check failed.
    ''' </summary>
    Private Function CheckSetting() As Boolean

        Dim ret As Boolean = True
        Dim Dtemp1 As Double
        Dim tDtemp As Double
        Dim bSerched As Boolean

        '周波数チェック IM758Xの時は、MHzで指定された周波数を Hz へ変換すること 
        tDtemp = Functions.StringToDouble(Tbx_Freq.Text, bSerched)
        If Cbx_Model.SelectedIndex = MODEL.M7580A _
        Or Cbx_Model.SelectedIndex = MODEL.M7581 _
        Or Cbx_Model.SelectedIndex = MODEL.M7583 _
        Or Cbx_Model.SelectedIndex = MODEL.M7585 _
        Or Cbx_Model.SelectedIndex = MODEL.M7587 Then
            tDtemp *= 1000000.0
        End If
        If Not Variable_lib.CheckFreq(tDtemp, Cbx_Model.SelectedIndex) Then
            MessageBox.Show(My.Resources.ErrFreq, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ret = False
        End If

        'レベルチェック 
        If CheckLev(Functions.StringToDouble(Tbx_Level.Text, bSerched)) = False Then
            If Cbx_Model.SelectedIndex = MODEL.M7580A _
            Or Cbx_Model.SelectedIndex = MODEL.M7581 _
            Or Cbx_Model.SelectedIndex = MODEL.M7583 _
            Or Cbx_Model.SelectedIndex = MODEL.M7585 _
            Or Cbx_Model.SelectedIndex = MODEL.M7587 Then
                MessageBox.Show(My.Resources.ErrdBm, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show(My.Resources.ErrV, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ret = False
        End If

        '入力設定パラメータに対する対象外設定値エラーチェック 
        Select Case Cbx_Para.SelectedIndex
            Case MAIN_PARA.CS, MAIN_PARA.CP
                Dtemp1 = Functions.StringToDouble(Tbx_ParaSub.Text, bSerched)
                If Dtemp1 < 0.0 Then
                    MessageBox.Show(My.Resources.ErrNegativeD, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ret = False
                End If
            Case MAIN_PARA.LS, MAIN_PARA.LP
                Dtemp1 = Functions.StringToDouble(Tbx_ParaSub.Text, bSerched)
                If Dtemp1 < 0.0 Then
                    MessageBox.Show(My.Resources.ErrNegativeQ, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ret = False
                End If
        End Select

        'レンジの制限チェック 
        tDtemp = Functions.StringToDouble(Tbx_Freq.Text, bSerched)
        If Not CheckSettingRange(Cbx_Model.SelectedIndex, Cbx_Cable.SelectedIndex, Cbx_Range.SelectedIndex, Cbx_DcBias.SelectedIndex, tDtemp) Then
            MessageBox.Show(My.Resources.ErrFreqOrRange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ret = False
        End If

        Return ret

    End Function

    ''' <summary>
    ''' The bounds are inclusive: a value passes when it lies between the limits, so in the last
    ''' branch 5.0 passes and 5.001 fails. For Rdc the test is skipped for every model except
    ''' M4291B1, whose Rdc level stays editable.
    ''' </summary>
    Private Function CheckLev(ByVal lev As Double) As Boolean

        If Cbx_Para.SelectedIndex = MAIN_PARA.RDC And Not Cbx_Model.SelectedIndex = MODEL.M4291B1 Then
            Return True 'Rdc && not M4291B1 
        ElseIf Cbx_Model.SelectedIndex = MODEL.M4291B1_ANA Then
            If lev < 0.01 Or 5.0 < lev Then
                Return False
            Else
                Return True
            End If
        ElseIf Cbx_Model.SelectedIndex = MODEL.M7580A _
                Or Cbx_Model.SelectedIndex = MODEL.M7581 _
                Then
            If lev < -40.0 Or 7.0 < lev Then
                Return False
            Else
                Return True
            End If
        ElseIf Cbx_Model.SelectedIndex = MODEL.M7583 _
                Or Cbx_Model.SelectedIndex = MODEL.M7585 _
                Or Cbx_Model.SelectedIndex = MODEL.M7587 Then
            If lev < -40.0 Or 1.0 < lev Then
                Return False
            Else
                Return True
            End If
        Else
            ' The 0.005 V to 5 V default covers models 5, 6, 7, 8 and 10.
            If lev < 0.005 Or 5.0 < lev Then
                Return False
            Else
                Return True
            End If
        End If

    End Function

    ''' <summary>
    ''' Copies every control into the g_ fields that Btn_Calc_Click and the coefficient helpers
    ''' read. It must run after CheckSetting and before any of them.
    ''' </summary>
    Private Sub GetSetting()

        Dim bstemp As Boolean

        g_Model = Cbx_Model.SelectedIndex
        g_Para = Cbx_Para.SelectedIndex
        ' Rdc stores a frequency of 0, and multiplying 0 by 1e6 for models 0..4 keeps it 0.
        If g_Para <> MAIN_PARA.RDC Then
            g_Freq = Functions.StringToDouble(Tbx_Freq.Text, bstemp)
        Else
            g_Freq = 0
        End If
        If g_Model = MODEL.M7580A Or g_Model = MODEL.M7581 Or g_Model = MODEL.M7583 _
        Or g_Model = MODEL.M7585 Or g_Model = MODEL.M7587 Then
            g_Freq *= 1000000.0
        End If

        g_Lev = Functions.StringToDouble(Tbx_Level.Text, bstemp)
        g_Range = Cbx_Range.SelectedIndex
        g_Speed = Cbx_Speed.SelectedIndex
        g_Cable = Cbx_Cable.SelectedIndex
        g_DcBias = Cbx_DcBias.SelectedIndex
        ' Temperature and coefficient are rounded to whole numbers and the base to one decimal,
        ' away from zero. The rounded values are written back so the boxes show exactly what the
        ' calculation uses.
        g_Temp = CInt(Math.Round(UD_Temp.Value, MidpointRounding.AwayFromZero))
        UD_Temp.Value = CDec(g_Temp)
        g_TempAdj = Cbx_TempAdj.SelectedIndex
        g_TempBase = CDbl(Math.Round(UD_TempBase.Value, 1, MidpointRounding.AwayFromZero))
        g_TempCoef = CInt(Math.Round(UD_TempCoef.Value, MidpointRounding.AwayFromZero))
        UD_TempBase.Value = CDec(g_TempBase)
        UD_TempCoef.Value = CDec(g_TempCoef)
        g_MeasMain = Functions.StringToDouble(Tbx_ParaMain.Text, bstemp)
        g_MeasSub = Functions.StringToDouble(Tbx_ParaSub.Text, bstemp)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Disables the button for the whole run and re-enables it on every exit path. A failed check
    ''' or a non-positive accuracy ends the run and leaves the earlier results on screen. Models
    ''' 0..4 go through an Accuracy_Base_IM758X object and all other models through GetMeasAccuracy.
    ''' Both paths then convert four corners back to the chosen parameter.
    ''' </summary>
    Private Sub Btn_Calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Btn_Calc.Click

        Dim ret As Boolean
        Dim accur_z As Double = 0
        Dim accur_ph As Double = 0
        Dim minmaxvalue(3) As Double
        Dim minmaxvalue_sub(3) As Double
        Dim ValMin As Double = 0
        Dim ValMax As Double = 0
        Dim tFreq As Double = 0
        Dim dp As Double
        Dim ObjAccur As Accuracy_Base_IM758X = Nothing

        Me.Btn_Calc.Enabled = False
        If Not CheckSetting() Then
            Me.Btn_Calc.Enabled = True
            Exit Sub
        End If
        Call GetSetting()

        ' g_Z and g_PH are passed first, and every later step reads them as the impedance and
        ' phase of the reading. A False result stops the run without a message here.
        ret = Variable_lib.ConvToZPH( _
            g_Z, g_PH, g_MeasMain, g_MeasSub, g_Para, g_Freq)
        If Not ret Then
            Me.Btn_Calc.Enabled = True
            Exit Sub
        End If

        ' Only models 0..4 create an object. For the others ObjAccur stays Nothing, and only the
        ' Else branch below runs.
        Select Case g_Model
            Case MODEL.M7580A
                ObjAccur = New Accuracy_IM7580A
            Case MODEL.M7581
                ObjAccur = New Accuracy_IM7581
            Case MODEL.M7583
                ObjAccur = New Accuracy_IM7583
            Case MODEL.M7585
                ObjAccur = New Accuracy_IM7585
            Case MODEL.M7587
                ObjAccur = New Accuracy_IM7587
            Case Else
                Exit Select
        End Select

        If g_Model = MODEL.M7580A _
        Or g_Model = MODEL.M7581 _
        Or g_Model = MODEL.M7583 _
        Or g_Model = MODEL.M7585 _
        Or g_Model = MODEL.M7587 Then

            Select Case g_Para
                Case Is <> MAIN_PARA.RDC
                    ' SetParameter takes MHz, so the Hz value from GetSetting is divided back: an
                    ' entry of 1 gives g_Freq 1e6 and tFreq 1.
                    tFreq = g_Freq / 1000000.0
                    ObjAccur.SetParameter(tFreq, g_Lev, g_Speed)
                    ret = ObjAccur.CalcAccurZPh(g_Z)
                    If Not ret Then
                        MessageBox.Show(My.Resources.ErrConvToZPH & vbCrLf & ObjAccur.ErrorMessage _
                        , My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Btn_Calc.Enabled = True
                        Exit Sub
                    End If
                    accur_z = ObjAccur.AccurZ
                    ' A non-positive Z or phase accuracy stops the run without a message.
                    If accur_z <= 0.0 Then
                        Me.Btn_Calc.Enabled = True
                        Exit Sub
                    End If
                    accur_ph = ObjAccur.AccurPh
                    If accur_ph <= 0.0 Then
                        Me.Btn_Calc.Enabled = True
                        Exit Sub
                    End If

                    ObjAccur.CalcMinMaxZPh(g_Z, g_PH)
                    g_Zmin = ObjAccur.MinZ
                    g_Zmax = ObjAccur.MaxZ
                    g_PHmin = ObjAccur.MinPh
                    g_PHmax = ObjAccur.MaxPh

                    ' The four corners come in a fixed order: (Zmin,PHmin), (Zmin,PHmax),
                    ' (Zmax,PHmin), (Zmax,PHmax). The sub array keeps this order, but the main
                    ' array is sorted on its own, so after Array.Sort the same index in the two
                    ' arrays no longer has to belong to one corner.
                    ret = Variable_lib.ConvToPara( _
                    g_Zmin, g_PHmin, minmaxvalue(0), minmaxvalue_sub(0), g_Para, g_Freq)
                    If Not ret Then
                        Me.Btn_Calc.Enabled = True
                        Exit Sub
                    End If
                    ret = Variable_lib.ConvToPara( _
                    g_Zmin, g_PHmax, minmaxvalue(1), minmaxvalue_sub(1), g_Para, g_Freq)
                    If Not ret Then
                        Me.Btn_Calc.Enabled = True
                        Exit Sub
                    End If
                    ret = Variable_lib.ConvToPara( _
                    g_Zmax, g_PHmin, minmaxvalue(2), minmaxvalue_sub(2), g_Para, g_Freq)
                    If Not ret Then
                        Me.Btn_Calc.Enabled = True
                        Exit Sub
                    End If
                    ret = Variable_lib.ConvToPara( _
                    g_Zmax, g_PHmax, minmaxvalue(3), minmaxvalue_sub(3), g_Para, g_Freq)
                    If Not ret Then
                        Me.Btn_Calc.Enabled = True
                        Exit Sub
                    End If
                    Array.Sort(minmaxvalue)

                    ' Percentages are taken against |g_MeasMain| and shown with a sign. For a
                    ' reading of 100 with a sorted low of 99.5 and high of 100.4, the boxes read
                    ' -0.50000 and +0.40000. A reading of 0 gives a non-finite percentage.
                    dp = abs((minmaxvalue(0) - Math.Abs(g_MeasMain)) / Math.Abs(g_MeasMain) * 100.0)
                    Txt_MainPerMin.Text = Functions.ValueToString(-dp, "+0.00000;-0.00000;0.00000")
                    dp = abs((minmaxvalue(3) - Math.Abs(g_MeasMain)) / Math.Abs(g_MeasMain) * 100.0)
                    Txt_MainPerMax.Text = Functions.ValueToString(dp, "+0.00000;-0.00000;0.00000")

                    ' For Cs and Cp the D limits come from corners 0 and 3, and CalcMaxMin_D may
                    ' open them to infinity. For Ls and Lp, CalcMaxMin_Q first replaces the whole
                    ' sub array with Q values computed from the phase bounds alone.
                    Select Case g_Para
                        Case MAIN_PARA.CS, MAIN_PARA.CP
                            ValMin = minmaxvalue_sub(0)
                            ValMax = minmaxvalue_sub(3)
                            CalcMaxMin_D(g_PHmin, g_PHmax, ValMin, ValMax)
                        Case MAIN_PARA.LS, MAIN_PARA.LP
                            CalcMaxMin_Q(minmaxvalue_sub)
                            ValMin = minmaxvalue_sub(0)
                            ValMax = minmaxvalue_sub(3)
                        Case Else
                            ValMin = minmaxvalue_sub(0)
                            ValMax = minmaxvalue_sub(3)
                    End Select

                    ' Infinite limits set by CalcMaxMin_D are printed as signed Infinity text from
                    ' the resources instead of a number.
                    If Double.IsNegativeInfinity(ValMin) Then
                        Txt_SubValMin.Text = "-" & My.Resources.Infinity
                    Else
                        Txt_SubValMin.Text = Functions.ValueToString(ValMin, "F5")
                    End If
                    If Double.IsPositiveInfinity(ValMax) Then
                        Txt_SubValMax.Text = "+" & My.Resources.Infinity
                    Else
                        Txt_SubValMax.Text = Functions.ValueToString(ValMax, "F5")
                    End If

                    ' The debug lines show the Ea and Eb terms reported by the accuracy object.
                    ' The phase line prints the factor 0.58 as fixed text and uses the unit of the
                    ' Z row, GetUnitStr index 0.
                    Tbx_DebugMain.Text _
                    = "Z : " & Functions.ValueToString(accur_z, "F5") _
                    & " % = " & Functions.ValueToString(ObjAccur.Ea, "F5") _
                    & " + " & Functions.ValueToString(ObjAccur.Eb, "F5")
                    Tbx_DebugSub.Text _
                    = "PH : " & Functions.ValueToString(accur_ph, "F5") _
                    & GetUnitStr(False, 0) & " = " & Functions.ValueToString(0.58, "F5") _
                    & " * (" & Functions.ValueToString(ObjAccur.Ea, "F5") _
                    & " + " & Functions.ValueToString(ObjAccur.Eb, "F5") & ")"

                ' Rdc for models 0..4 uses an Accuracy_IM7585 object for all five models and shows
                ' the result as a symmetric plus-or-minus AccurRDC. The sub limit boxes are not
                ' updated on this path.
                Case MAIN_PARA.RDC
                    ObjAccur = New Accuracy_IM7585
                    ObjAccur.CalcAccurRDC(g_MeasMain)
                    Txt_MainPerMin.Text = Functions.ValueToString(-ObjAccur.AccurRDC, "+0.00000;-0.00000;0.00000")
                    Txt_MainPerMax.Text = Functions.ValueToString(ObjAccur.AccurRDC, "+0.00000;-0.00000;0.00000")
                    ' This text is built here as a string, inserting the reading R into 1 + (0.05
                    ' / R + R / 10000) * 100; nothing is read back from the object except
                    ' AccurRDC.
                    Tbx_DebugMain.Text _
                    = "Z : " & Functions.ValueToString(ObjAccur.AccurRDC, "F5") & " % = 1 + (" _
                    & "0.05" & " / " & Functions.ValueToString(g_MeasMain, "F5") & " + " _
                    & Functions.ValueToString(g_MeasMain, "F5") & " / 10000.0" _
                    & ") * 100.0"
                    Tbx_DebugSub.Text = ""
            End Select

        Else '( IM3523, IM3536, IM3536_W01, M4291B1, M4291B2, M4291B1_ANA の時 ) 

            ' In the table-driven path, Z accuracy is a percentage and phase accuracy is in the
            ' units of g_PH. For Rdc accur_ph stays 0, so GetMaxMinValue leaves PHmin and PHmax
            ' equal to g_PH.
            accur_z = GetMeasAccuracy(True)
            If accur_z <= 0.0 Then
                Me.Btn_Calc.Enabled = True
                Exit Sub
            End If

            If g_Para <> MAIN_PARA.RDC Then
                accur_ph = GetMeasAccuracy(False)
                If accur_ph <= 0.0 Then
                    Me.Btn_Calc.Enabled = True
                    Exit Sub
                End If
            End If

            ' The return values are not checked because GetMaxMinValue always returns True.
            ret = GetMaxMinValue(accur_z, True)
            ret = GetMaxMinValue(accur_ph, False)

            ret = Variable_lib.ConvToPara( _
                         g_Zmin, g_PHmin, minmaxvalue(0), minmaxvalue_sub(0), g_Para, g_Freq)
            If Not ret Then
                Me.Btn_Calc.Enabled = True
                Exit Sub
            End If
            ret = Variable_lib.ConvToPara( _
                         g_Zmin, g_PHmax, minmaxvalue(1), minmaxvalue_sub(1), g_Para, g_Freq)
            If Not ret Then
                Me.Btn_Calc.Enabled = True
                Exit Sub
            End If
            ret = Variable_lib.ConvToPara( _
                         g_Zmax, g_PHmin, minmaxvalue(2), minmaxvalue_sub(2), g_Para, g_Freq)
            If Not ret Then
                Me.Btn_Calc.Enabled = True
                Exit Sub
            End If
            ret = Variable_lib.ConvToPara( _
                         g_Zmax, g_PHmax, minmaxvalue(3), minmaxvalue_sub(3), g_Para, g_Freq)
            If Not ret Then
                Me.Btn_Calc.Enabled = True
                Exit Sub
            End If

            Array.Sort(minmaxvalue)
            ' This gives the same signed percentage as the other branch, but builds it by putting
            ' the sign in front of the absolute difference: a reading of 100 with a low of 99.5
            ' shows -0.50000.
            Txt_MainPerMin.Text = "-" & Functions.ValueToString(abs(abs(g_MeasMain) - minmaxvalue(0)) / abs(g_MeasMain) * 100.0, "F5")
            Txt_MainPerMax.Text = "+" & Functions.ValueToString(abs(abs(g_MeasMain) - minmaxvalue(3)) / abs(g_MeasMain) * 100.0, "F5")

            Select Case g_Para
                Case MAIN_PARA.CS, MAIN_PARA.CP
                    ValMin = minmaxvalue_sub(0)
                    ValMax = minmaxvalue_sub(3)
                    CalcMaxMin_D(g_PHmin, g_PHmax, ValMin, ValMax)
                Case MAIN_PARA.LS, MAIN_PARA.LP
                    CalcMaxMin_Q(minmaxvalue_sub)
                    ValMin = minmaxvalue_sub(0)
                    ValMax = minmaxvalue_sub(3)
                Case Else
                    ' Z and Rdc sub values are sorted here, so ValMin and ValMax are the lowest
                    ' and highest of the four corners.
                    Array.Sort(minmaxvalue_sub)
                    ValMin = minmaxvalue_sub(0)
                    ValMax = minmaxvalue_sub(3)
            End Select

            If Double.IsNegativeInfinity(ValMin) Then
                Txt_SubValMin.Text = "-" & My.Resources.Infinity
            Else
                Txt_SubValMin.Text = Functions.ValueToString(ValMin, "F5")
            End If
            If Double.IsPositiveInfinity(ValMax) Then
                Txt_SubValMax.Text = "+" & My.Resources.Infinity
            Else
                Txt_SubValMax.Text = Functions.ValueToString(ValMax, "F5")
            End If

            Call ShowFormula(accur_z, accur_ph)

        End If
        Me.Btn_Calc.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts from GetBasicAccuracy and multiplies in the model's coefficients, passing a -1 from
    ''' the table lookup straight through. For example, IM3523 Z with basic 0.11 %, level 0.5 V
    ''' (factor 1.4), speed index 1 (4) and the other factors at 1 gives 0.616 %. Abs turns a
    ''' negative sum, which is possible when the temperature term outweighs the basic figure, into a
    ''' positive percentage.
    ''' </summary>
    Private Function GetMeasAccuracy(ByVal bZ As Boolean) As Double

        Dim accur As Double
        Dim speedcoef As Double
        Dim levelcoef As Double
        Dim cablecoef As Double
        Dim dcbiascoef As Double
        Dim tempadjcoef As Double
        Dim tempcoef As Double

        accur = GetBasicAccuracy(bZ)
        If accur < 0 Then Return -1.0

        Select Case g_Model
            ' M4291B2 has neither a temperature-adjustment nor a DC bias factor; M4291B1_ANA has
            ' bias but no temperature adjustment.
            Case MODEL.M4291B2
                levelcoef = Me.GetLevelCoef()
                speedcoef = Me.GetSpeedCoef()
                cablecoef = Me.GetCableCoef()
                tempcoef = Me.GetTempCoef()
                accur = Abs(accur * levelcoef * speedcoef * cablecoef * tempcoef)
            Case MODEL.M4291B1_ANA
                levelcoef = Me.GetLevelCoef()
                speedcoef = Me.GetSpeedCoef()
                cablecoef = Me.GetCableCoef()
                dcbiascoef = Me.GetDCBiasCoef()
                tempcoef = Me.GetTempCoef()
                accur = Abs(accur * levelcoef * speedcoef * cablecoef * dcbiascoef * tempcoef)
            ' The remaining models (M4291B1, IM3523, IM3536, IM3536_W01) add the
            ' temperature-adjustment term to the basic figure before multiplying.
            Case Else
                tempadjcoef = Me.GetTempAdjCoef(bZ)
                levelcoef = Me.GetLevelCoef()
                speedcoef = Me.GetSpeedCoef()
                cablecoef = Me.GetCableCoef()
                dcbiascoef = Me.GetDCBiasCoef()
                tempcoef = Me.GetTempCoef()
                accur = Abs((accur + tempadjcoef) * levelcoef * speedcoef _
                * cablecoef * dcbiascoef * tempcoef)
        End Select

        Return accur

    End Function

    ''' <summary>
    ''' Reads the A and B terms for the current range and frequency; a -1 in either shows the
    ''' range/frequency message and returns -1. Otherwise the result is A + B * |ratio - 1|, where
    ''' ratio is range/Z below the 1 Mohm range and 10*Z/range from it up. For example, range 1000
    ''' ohm, Z 500, A 0.1 and B 0.01 give 0.1 + 0.01 * 1 = 0.11.
    ''' </summary>
    Private Function GetBasicAccuracy(ByVal bZ As Boolean) As Double

        Dim accurA As Double
        Dim accurB As Double
        Dim accur As Double
        accurA = Me.GetA(bZ)
        accurB = Me.GetB(bZ)
        accur = 0.0
        If accurA < 0 Or accurB < 0 Then
            MessageBox.Show(My.Resources.ErrFreqOrRange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1.0
        End If
        Select Case g_Model
            Case MODEL.M4291B1
                ' In the 12-entry list R1M is index 9. Above 1 MHz the result is scaled by (MHz +
                ' 3) / 4, so 2 MHz gives 1.25.
                If g_Range >= RMIN.R1M Then
                    accur = accurA + accurB * (abs(10.0 * g_Z / RangeVal_IM3570(g_Range) - 1.0))
                Else
                    accur = accurA + accurB * (Abs(RangeVal_IM3570(g_Range) / g_Z - 1.0))
                End If
                If g_Freq > 1000000 Then
                    accur *= (g_Freq / 1000000 + 3) / 4
                End If
            Case MODEL.M4291B1_ANA
                If g_Range >= RMIN_3523.R1M Then
                    accur = accurA + accurB * (Abs(10.0 * g_Z / RangeVal_IM3523S(g_Range) - 1.0))
                Else
                    accur = accurA + accurB * (Abs(RangeVal_IM3523S(g_Range) / g_Z - 1.0))
                End If
                ' For 3 MHz the factor is (3 + 3) / 4 = 1.5, and for 6 MHz it is 6 / 2 = 3. At or
                ' below 1 MHz and above 8 MHz no factor is applied.
                If g_Freq > 1000000 And g_Freq <= 5000000 Then
                    accur *= (g_Freq / 1000000 + 3) / 4
                ElseIf g_Freq > 5000000 And g_Freq <= 8000000 Then
                    accur *= (g_Freq / 1000000) / 2
                Else
                    'ここでは不要。 
                End If
            Case Else
                ' A g_Z of 0 below the 1 Mohm range divides by zero and gives an infinite figure.
                If g_Range >= RMIN_3523.R1M Then
                    accur = accurA + accurB * (Abs(10.0 * g_Z / RangeVal_IM3523S(g_Range) - 1.0))
                Else
                    accur = accurA + accurB * (Abs(RangeVal_IM3523S(g_Range) / g_Z - 1.0))
                End If
        End Select
        Return accur

    End Function

    ''' <summary>
    ''' Picks the A term from the model's table, using GetRangeIndex for the row and
    ''' Variable_lib.GetFreqIndex for the column. If those indexes fall outside the table shape, the
    ''' array access throws.
    ''' </summary>
    Private Function GetA(ByVal bZ As Boolean) As Double

        Dim rangeindex As Integer
        Dim freqindex As Integer

        'ここでは全ての組み合わせを指定するとする。 
        freqindex = Variable_lib.GetFreqIndex(g_Freq, Cbx_Model.SelectedIndex)
        rangeindex = Me.GetRangeIndex()
        If bZ = True Then
            Select Case g_Model
                Case MODEL.M4291B1
                    Return TblZ_IM3570(rangeindex, freqindex, _A)
                Case MODEL.M4291B1_ANA
                    Return TblZ_IM3536(rangeindex, freqindex, _A)
                Case Else
                    Return TblZ_IM3523S(rangeindex, freqindex, _A)
            End Select
        Else
            Select Case g_Model
                Case MODEL.M4291B1
                    Return TblPH_IM3570(rangeindex, freqindex, _A)
                Case MODEL.M4291B1_ANA
                    Return TblPH_IM3536(rangeindex, freqindex, _A)
                Case Else
                    Return TblPH_IM3523S(rangeindex, freqindex, _A)
            End Select
        End If

    End Function

    ''' <summary>
    ''' Mirror of GetA for the B term. The lookup is repeated rather than shared, so the two must be
    ''' changed together.
    ''' </summary>
    Private Function GetB(ByVal bZ As Boolean) As Double

        Dim rangeindex As Integer
        Dim freqindex As Integer

        'ここでは全ての組み合わせを指定するとする。 
        freqindex = Variable_lib.GetFreqIndex(g_Freq, Cbx_Model.SelectedIndex)
        rangeindex = Me.GetRangeIndex()
        If bZ = True Then
            Select Case g_Model
                Case MODEL.M4291B1
                    Return TblZ_IM3570(rangeindex, freqindex, _B)
                Case MODEL.M4291B1_ANA
                    Return TblZ_IM3536(rangeindex, freqindex, _B)
                Case Else
                    Return TblZ_IM3523S(rangeindex, freqindex, _B)
            End Select
        Else
            Select Case g_Model
                Case MODEL.M4291B1
                    Return TblPH_IM3570(rangeindex, freqindex, _B)
                Case MODEL.M4291B1_ANA
                    Return TblPH_IM3536(rangeindex, freqindex, _B)
                Case Else
                    Return TblPH_IM3523S(rangeindex, freqindex, _B)
            End Select
        End If

    End Function

    ''' <summary>
    ''' Converts g_Range into a table row through the reversed map for the list on screen. Combo
    ''' index 7 in the 10-entry list and index 9 in the 12-entry list (both 1 Mohm) each become row
    ''' 2.
    ''' </summary>
    Private Function GetRangeIndex() As Integer

        Dim ret As Integer

        Select Case Cbx_Model.SelectedIndex
            Case MODEL.M4291B1 '測定レンジインデックスの変換( Range ) 
                ret = RangeIndex_IM3570(g_Range)
            Case Else
                ret = RangeIndex_IM3523S(g_Range)
        End Select
        Return ret

    End Function

    ''' <summary>
    ''' Produces an additive percentage for Z only, and only for Rdc with correction on and a model
    ''' other than M4291B1 or M4291B2. The sub reading takes the place of temperature in the
    ''' formula. Example: coefficient 3930, base 20, reading 23 and ambient 23 give a_p 0.0393 and
    ''' kt_j 1.115, so -3.93 * 1.115 / (1 + 0.0393 * 4.115) is about -3.772.
    ''' </summary>
    Private Function GetTempAdjCoef(ByVal bZ As Boolean) As Double

        Dim a_p As Double
        Dim ret As Double
        Dim temp As Double
        Dim kt_j As Double

        a_p = g_TempCoef * 0.00001

        If bZ = False Then
            'Zの場合、確度へ考慮。θの場合、なし。 
            Return 0.0
        End If

        If Cbx_Model.SelectedIndex = MODEL.M4291B1 _
        Or Cbx_Model.SelectedIndex = MODEL.M4291B2 _
        Or Cbx_Para.SelectedIndex <> MAIN_PARA.RDC _
        Or Cbx_TempAdj.SelectedIndex = TEMP_ADJ.NOT_COEF Then
            Return 0.0
        End If

        ' kt_j is 1 plus 0.5 % of the sub reading, plus 0.02 for each degree that g_Temp lies
        ' outside 18..28; an ambient of 30 adds 0.04.
        kt_j = Abs(g_MeasSub * 0.005) + 1
        temp = CDbl(g_Temp)
        Select Case temp
            Case Is > 28.0
                kt_j += 0.02 * (temp - 28)
            Case Is < 18.0
                kt_j += 0.02 * (18 - temp)
            Case Else
        End Select
        ret = -100.0 * a_p * kt_j / (1.0 + a_p * _
                (g_MeasSub + kt_j - g_TempBase))

        Return ret

    End Function

    ''' <summary>
    ''' Applies an inverse-level penalty: below 1 the factor is 1 + k / level, so 0.5 V with k = 0.2
    ''' gives 1.4. Outside M4291B1 and Rdc, a level above 1 gives 1 + 2 / level (2 V gives 2.0),
    ''' while exactly 1 gives 1.0. Rdc returns 1 except on M4291B1.
    ''' </summary>
    Private Function GetLevelCoef() As Double

        Select Case g_Model
            Case MODEL.M4291B1
                If g_Lev < 1.0 Then
                    ' M4291B1 uses k = 0.1 up to the 30 kohm range outside Rdc and 0.3 otherwise,
                    ' so 0.5 V gives 1.2 or 1.6.
                    If g_Range <= RMIN.R30kohm And Not g_Para = MAIN_PARA.RDC Then
                        Return 1.0 + 0.1 / g_Lev
                    Else
                        Return 1.0 + 0.3 / g_Lev
                    End If
                Else
                    Return 1.0
                End If
            Case Else
                If Not g_Para = MAIN_PARA.RDC Then 'Z-θ 
                    If g_Lev < 1.0 Then
                        Return 1.0 + 0.2 / g_Lev
                    ElseIf g_Lev = 1.0 Then
                        Return 1.0
                    Else
                        Return 1.0 + 2 / g_Lev
                    End If
                Else
                    'Rdc 
                    Return 1.0
                End If
        End Select

    End Function

    ''' <summary>
    ''' g_Speed indexes four-entry arrays, so Cbx_Speed must offer at most four items. Index 0 gives
    ''' 8 for Z or 4 for Rdc, and index 3 gives 1. In the last branch a Z frequency below 1 Hz
    ''' returns 1.
    ''' </summary>
    Private Function GetSpeedCoef() As Double

        Dim coef_4291B1() As Double = New Double() {8, 4, 2, 1}
        Dim coef_3536() As Double = New Double() {4, 3, 2, 1}

        Select Case g_Model
            Case MODEL.M4291B1
                ' M4291B1 uses coef_4291B1 for Rdc as well as for Z.
                Return coef_4291B1(g_Speed)
            Case MODEL.M4291B1_ANA
                If Not g_Para = MAIN_PARA.RDC Then 'Z-θ 
                    Return coef_4291B1(g_Speed)
                Else
                    Return coef_3536(g_Speed)
                End If
            Case Else
                If Not g_Para = MAIN_PARA.RDC Then 'Z-θ 
                    If g_Freq < 1 Then
                        Return 1
                    Else
                        Return coef_4291B1(g_Speed)
                    End If
                Else
                    Return coef_3536(g_Speed)
                End If
        End Select

    End Function

    ''' <summary>
    ''' The frequency-dependent cases turn Hz into kHz with INIT_FREQ. For M4291B2 with cable C_2 at
    ''' 100 kHz the result is 1.5 + 100 / 100 = 2.5 at or below 1 Mohm, and 1.5 + 100 / 20 = 6.5
    ''' above it. Any model or cable not listed falls through to 0.
    ''' </summary>
    Private Function GetCableCoef() As Double

        Select Case g_Model
            Case MODEL.M4291B1
                Select Case g_Cable
                    Case ACCUR__CABLE.C_0
                        Return 1.0
                    Case ACCUR__CABLE.C_1
                        Return 1.5
                    Case ACCUR__CABLE.C_2
                        ' At 1 MHz this gives 2 * (1 + 1000 / 100) = 22.
                        Return 2.0 * (1.0 + g_Freq / INIT_FREQ / 100.0)
                    Case ACCUR__CABLE.C_4
                        Return 4.0 * (1.0 + g_Freq / INIT_FREQ / 100.0)
                End Select
            Case MODEL.IM3536 _
            , MODEL.IM3536_W01
                Select Case g_Cable
                    Case ACCUR__CABLE.C_0
                        Return 1.0
                    Case ACCUR__CABLE.C_1
                        Return 1.2
                    Case ACCUR__CABLE.C_2
                        Return 1.5
                    Case ACCUR__CABLE.C_4
                        Return 2.0
                End Select
            Case MODEL.M4291B2 _
            , MODEL.IM3523
                Select Case g_Cable
                    Case ACCUR__CABLE.C_0
                        Return 1.0
                    Case ACCUR__CABLE.C_1
                        Return 1.2
                    Case ACCUR__CABLE.C_2
                        ' RMIN_758X.R1M is index 7 of the 10-entry list, so indexes 8 and 9 take
                        ' the steeper frequency term.
                        If g_Range <= RMIN_758X.R1M Then '( <= 1MΩ ) の時 
                            Return 1.5 + g_Freq / INIT_FREQ / 100.0
                        Else
                            Return 1.5 + g_Freq / INIT_FREQ / INIT_TEMP_BASE
                        End If
                    Case ACCUR__CABLE.C_4
                        If g_Range <= RMIN_758X.R1M Then
                            Return 2.0 + g_Freq / INIT_FREQ / 50.0
                        Else
                            Return 2.0 + g_Freq / INIT_FREQ / 10.0
                        End If
                End Select
            Case MODEL.M4291B1_ANA
                Select Case g_Cable
                    Case ACCUR__CABLE.C_0
                        Return 1.0
                    Case ACCUR__CABLE.C_1
                        Return 1.5
                    Case ACCUR__CABLE.C_2
                        Return 2.0
                    Case ACCUR__CABLE.C_4
                        Return 3.0
                End Select
        End Select

        Return 0.0

    End Function

    ''' <summary>
    ''' Returns 1 when no bias is selected, for M4291B2 and for Rdc; otherwise it returns 2. M4291B1
    ''' instead uses 2 * (1 + 0.1 / level), doubled again up to the 3 kohm range above 100 kHz, so 1
    ''' V at 200 kHz on that range gives 4.4.
    ''' </summary>
    Private Function GetDCBiasCoef() As Double

        Dim coef_temp As Double = 1.0

        If g_DcBias = 0 Or _
        g_Model = MODEL.M4291B2 Or _
        g_Para = MAIN_PARA.RDC _
         Then
            Return 1.0
        Else
            Select Case g_Model
                Case MODEL.M4291B1
                    If g_Range <= RMIN_3523.R3kohm And g_Freq > 100000.0 Then
                        coef_temp = 2.0
                    End If
                    Return 2.0 * (1.0 + 0.1 / g_Lev) * coef_temp
                Case Else
                    'その他 
                    Return 2.0
            End Select
        End If

    End Function

    ''' <summary>
    ''' The factor is 1 inside 18..28 inclusive. Outside it, 0.1 is added per degree away from 23,
    ''' so 30 gives 1.7 and 10 gives 2.3.
    ''' </summary>
    Private Function GetTempCoef() As Double

        Select Case g_Temp
            Case Is < 18, Is > 28
                Return 1.0 + 0.1 * abs(g_Temp - INIT_TEMP)
            Case Else
                Return 1.0
        End Select

    End Function

    ''' <summary>
    ''' Z bounds are relative (percent) and phase bounds absolute: Z 100 with 0.5 gives 99.5..100.5,
    ''' and phase -30 with 0.2 gives -30.2..-29.8.
    ''' </summary>
    Private Function GetMaxMinValue(ByVal dAccur As Double, ByVal bZ As Boolean) As Boolean

        If bZ = True Then
            g_Zmin = g_Z * (1.0 - dAccur / 100.0)
            g_Zmax = g_Z * (1.0 + dAccur / 100.0)
        Else
            g_PHmin = g_PH - dAccur
            g_PHmax = g_PH + dAccur
        End If
        Return True

    End Function

    ''' <summary>
    ''' Rebuilds all four Q entries from the phase bounds as |sin|/cos, which is |tan| carrying the
    ''' sign of cos. The bound with the smaller magnitude fills indexes 0 and 1, and the larger
    ''' fills 2 and 3; bounds of 80 and 86 degrees give about 5.671 and 14.301.
    ''' </summary>
    Private Sub CalcMaxMin_Q(ByRef val() As Double)

        Dim PHrad As Double

        If Abs(g_PHmax) >= Abs(g_PHmin) Then
            PHrad = g_PHmin * Math.PI / 180.0
            val(0) = Abs(Math.Sin(PHrad)) / Math.Cos(PHrad)
            val(1) = val(0)
            PHrad = g_PHmax * Math.PI / 180.0
            val(2) = Abs(Math.Sin(PHrad)) / Math.Cos(PHrad)
            val(3) = val(2)
        Else
            PHrad = g_PHmax * Math.PI / 180.0
            val(0) = Abs(Math.Sin(PHrad)) / Math.Cos(PHrad)
            val(1) = val(0)
            PHrad = g_PHmin * Math.PI / 180.0
            val(2) = Abs(Math.Sin(PHrad)) / Math.Cos(PHrad)
            val(3) = val(2)
        End If
        ' If the bounds lie on both sides of 0 degrees the low Q becomes 0, and if they span +180
        ' or -180 the high Q becomes 0.
        If (g_PHmin < 0 And g_PHmax >= 0) Or _
           (g_PHmin >= 0 And g_PHmax < 0) Then
            val(0) = 0
            val(1) = val(0)
        End If
        If (g_PHmin < 180 And g_PHmax > 180) Or _
           (g_PHmin < -180 And g_PHmax > -180) Then
            val(2) = 0
            val(3) = val(2)
        End If

    End Sub

    ''' <summary>
    ''' Leaves the corner D values unchanged unless the phase band crosses a boundary. Crossing 0
    ''' degrees opens the maximum to +infinity, and crossing plus or minus 180 degrees opens the
    ''' minimum to -infinity.
    ''' </summary>
    Private Sub CalcMaxMin_D(ByVal phmin As Double, ByVal phmax As Double, ByRef valmin As Double, ByRef valmax As Double)

        If (phmin < 0 And phmax > 0) Then
            valmax = Double.PositiveInfinity
        End If
        If (phmin < 180 And phmax > 180) Or _
            (phmin < -180 And phmax > -180) Then
            valmin = Double.NegativeInfinity
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the factor breakdown by calling the same helpers again, so it must run while the g_
    ''' fields still hold the values used for accur_z and accur_ph. The factor list for each model
    ''' follows the Select Case in GetMeasAccuracy.
    ''' </summary>
    Private Sub ShowFormula(ByVal accur_z As Double, ByVal accur_ph As Double)

        Select Case g_Model
            Case MODEL.M4291B2
                Tbx_DebugMain.Text _
                 = "Z : " & Functions.ValueToString(accur_z, "F5") & " % = " _
                 & Functions.ValueToString(Me.GetBasicAccuracy(True), "F5") _
                 & " * " & Functions.ValueToString(Me.GetLevelCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetSpeedCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetCableCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetTempCoef(), "0.#####")
                If Not g_Para = MAIN_PARA.RDC Then
                    Tbx_DebugSub.Text _
                     = "PH : " & Functions.ValueToString(accur_ph, "F5") _
                     & GetUnitStr(False, 0) & " = " _
                     & Functions.ValueToString(Me.GetBasicAccuracy(False), "F5") _
                     & " * " & Functions.ValueToString(Me.GetLevelCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetSpeedCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetCableCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetTempCoef(), "0.#####")
                Else
                    Tbx_DebugSub.Text = ""
                End If
            Case MODEL.M4291B1_ANA
                Tbx_DebugMain.Text _
                 = "Z : " & Functions.ValueToString(accur_z, "F5") & " % = " _
                 & Functions.ValueToString(Me.GetBasicAccuracy(True), "F5") _
                 & " * " & Functions.ValueToString(Me.GetLevelCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetSpeedCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetCableCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetDCBiasCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetTempCoef(), "0.#####")
                If Not g_Para = MAIN_PARA.RDC Then
                    Tbx_DebugSub.Text _
                     = "PH : " & Functions.ValueToString(accur_ph, "F5") _
                     & GetUnitStr(False, 0) & " = " _
                     & Functions.ValueToString(Me.GetBasicAccuracy(False), "F5") _
                     & " * " & Functions.ValueToString(Me.GetLevelCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetSpeedCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetCableCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetDCBiasCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetTempCoef(), "0.#####")
                Else
                    Tbx_DebugSub.Text = ""
                End If
            Case Else
                Tbx_DebugMain.Text _
                 = "Z : " & Functions.ValueToString(accur_z, "F5") & " % = (" _
                 & Functions.ValueToString(Me.GetBasicAccuracy(True), "F5") & "+(" _
                 & Functions.ValueToString(Me.GetTempAdjCoef(True), "F5") & ")) * " _
                 & Functions.ValueToString(Me.GetLevelCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetSpeedCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetCableCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetDCBiasCoef(), "0.#####") _
                 & " * " & Functions.ValueToString(Me.GetTempCoef(), "0.#####")
                If Not g_Para = MAIN_PARA.RDC Then
                    Tbx_DebugSub.Text = "PH : " _
                     & Functions.ValueToString(accur_ph, "F5") & GetUnitStr(False, 0) & " = " _
                     & Functions.ValueToString(Me.GetBasicAccuracy(False), "F5") _
                     & " * " & Functions.ValueToString(Me.GetLevelCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetSpeedCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetCableCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetDCBiasCoef(), "0.#####") _
                     & " * " & Functions.ValueToString(Me.GetTempCoef(), "0.#####")
                Else
                    Tbx_DebugSub.Text = ""
                End If
        End Select

    End Sub

    Private Sub GetMaxMinVal(ByVal val() As Double, ByRef min As Double, ByRef max As Double)

        max = val(0)
        min = val(0)
        For i As Integer = 1 To val.Length - 1
            If max < val(i) Then max = val(i)
            If min > val(i) Then min = val(i)
        Next i

    End Sub

    ''' <summary>
    ''' index is a MAIN_PARA value. Any language setting other than exactly "ja-JP" gives the _US
    ''' strings such as "ohm" and "deg".
    ''' </summary>
    Private Function GetUnitStr(ByVal bMain As Boolean, ByVal index As Integer) As String

        If Variable.aplilang = "ja-JP" Then
            '日本語表示 
            Select Case bMain
                Case True
                    Return MainUnitStr_JP(index)
                Case False
                    Return SubUnitStr_JP(index)
            End Select
        Else
            '英語表示 
            Select Case bMain
                Case True
                    Return MainUnitStr_US(index)
                Case False
                    Return SubUnitStr_US(index)
            End Select
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Suggests a range from the entered main value. It does nothing unless both the main value and
    ''' the frequency are numeric; otherwise it converts them with Variable_lib.ConvToZPH2 and
    ''' selects the index that CalcRangeIndex returns for |Z|. The frequency is passed as typed,
    ''' without the MHz scaling used for models 0..4.
    ''' </summary>
    Private Sub Btn_Range_Auto_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Btn_Range_Auto.Click

        Dim bstemp As Boolean
        Dim ret As Boolean
        Dim dtemp As Double = 0
        Dim dtemp2 As Double
        Dim CalcRange As Integer

        If IsNumeric(Tbx_ParaMain.Text) = False _
        Or IsNumeric(Tbx_Freq.Text) = False Then
            Exit Sub
        End If

        ret = Variable_lib.ConvToZPH2( _
            dtemp, dtemp2, Functions.StringToDouble(Tbx_ParaMain.Text, bstemp), _
            Cbx_Para.SelectedIndex, Functions.StringToDouble(Tbx_Freq.Text, bstemp))
        If ret Then
            ' CalcRangeIndex clamps to the length of the list shown for the model, so the index
            ' stays within the Cbx_Range items.
            CalcRange = CalcRangeIndex(Math.Abs(dtemp))
            Cbx_Range.SelectedIndex = CalcRange
        End If

    End Sub

    ''' <summary>
    ''' Returns the first index whose range value exceeds z, clamped to the last index. In the
    ''' 10-entry list, z = 5000 gives 5 (10 kohm), z below 0.1 gives 0, and z = 2e8 runs past the
    ''' end and is clamped to 9.
    ''' </summary>
    Private Function CalcRangeIndex(ByVal z As Double) As Integer

        Dim i As Integer = 0
        Dim CalcRange As Integer

        ' This reads Cbx_Model rather than g_Model because the range button can be pressed before
        ' any calculation has filled the g_ fields.
        Select Case Cbx_Model.SelectedIndex
            Case MODEL.M4291B1
                For i = 0 To RangeVal_IM3570.Length - 1
                    If z < RangeVal_IM3570(i) Then
                        Exit For
                    End If
                Next i
                If i > (RangeVal_IM3570.Length - 1) Then
                    i = RangeVal_IM3570.Length - 1
                End If
                CalcRange = i
            Case Else
                For i = 0 To RangeVal_IM3523S.Length - 1
                    If z < RangeVal_IM3523S(i) Then
                        Exit For
                    End If
                Next i
                If i > (RangeVal_IM3523S.Length - 1) Then
                    i = RangeVal_IM3523S.Length - 1
                End If
                CalcRange = i
        End Select

        Return CalcRange

    End Function

    Private Sub Btn_Accur_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Btn_Accur_Exit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only M4291B1_ANA is checked; every other model returns True. For that model, the cable index
    ''' picks a set of upper frequency limits per range index, and range indexes without a case
    ''' pass. For example, cable C_0 on range index 3 with DC bias D1 fails above 100 kHz, so 200
    ''' kHz returns False.
    ''' </summary>
    Private Function CheckSettingRange(ByVal ModelNo As Integer, ByVal Cable As Integer, ByVal Range As Integer, _
    ByVal DcBias As Integer, ByVal Freq As Double) As Boolean

        Dim ret As Boolean = True

        If ModelNo = MODEL.M4291B1_ANA Then

            Select Case Cable
                Case ACCUR__CABLE.C_0
                    Select Case Range
                        Case RMIN_W01.R100ohm
                            If DcBias = DCBIAS__IM3536_W01.D1 Then
                                If Freq > 100000.0 Then
                                    ret = False
                                End If
                            Else
                                If Freq > 1000000.0 Then
                                    ret = False
                                End If
                            End If
                        Case RMIN_W01.R3kohm
                            If DcBias = DCBIAS__IM3536_W01.D1 Then
                                If Freq > 1000000.0 Then
                                    ret = False
                                End If
                            End If
                        Case RMIN_W01.R1Mohm
                            If Freq > 5000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R3Mohm
                            If Freq > 1000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R10Mohm
                            If Freq > 100000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R100Mohm
                            If Freq > 10000.0 Then
                                ret = False
                            End If
                    End Select
                Case ACCUR__CABLE.C_1
                    Select Case Range
                        Case RMIN_W01.R100ohm
                            If DcBias = DCBIAS__IM3536_W01.D1 Then
                                If Freq > 100000.0 Then
                                    ret = False
                                End If
                            Else
                                If Freq > 1000000.0 Then
                                    ret = False
                                End If
                            End If
                        Case RMIN_W01.R3kohm
                            If Freq > 1000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R1Mohm
                            If Freq > 5000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R3Mohm
                            If Freq > 1000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R10Mohm
                            If Freq > 100000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R100Mohm
                            If Freq > 10000.0 Then
                                ret = False
                            End If
                    End Select
                Case ACCUR__CABLE.C_2
                    Select Case Range
                        Case RMIN_W01.R100ohm
                            If DcBias = DCBIAS__IM3536_W01.D1 Then
                                If Freq > 100000.0 Then
                                    ret = False
                                End If
                            Else
                                If Freq > 1000000.0 Then
                                    ret = False
                                End If
                            End If
                        Case RMIN_W01.R3kohm
                            If Freq > 1000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R10kohm, RMIN_W01.R30kohm, RMIN_W01.R100kohm, RMIN_W01.R300kohm, RMIN_W01.R1Mohm
                            If Freq > 2000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R3Mohm
                            If Freq > 1000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R10Mohm
                            If Freq > 100000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R100Mohm
                            If Freq > 10000.0 Then
                                ret = False
                            End If
                    End Select
                ' With this cable, index 3 is limited to 100 kHz whatever the bias, indexes 5 to 7
                ' to 1 MHz, and indexes 8 and 9 to 10 kHz.
                Case ACCUR__CABLE.C_4
                    '4pair(x0.1) CABLE 
                    Select Case Range
                        Case RMIN_W01.R100ohm
                            If Freq > 100000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R3kohm, RMIN_W01.R10kohm, RMIN_W01.R30kohm, RMIN_W01.R100kohm, RMIN_W01.R300kohm, RMIN_W01.R1Mohm
                            If Freq > 1000000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R3Mohm
                            If Freq > 100000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R10Mohm
                            If Freq > 10000.0 Then
                                ret = False
                            End If
                        Case RMIN_W01.R100Mohm
                            'あり得ない設定値 
                            If Freq > 10000.0 Then
                                ret = False
                            End If
                    End Select
            End Select

        End If

        Return ret

    End Function

End Class
