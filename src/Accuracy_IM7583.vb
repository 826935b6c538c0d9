''' <summary>
''' IM7583　確度クラス
''' </summary>
Public Class Accuracy_IM7583

    '***** Enumerations
    '***** Structures
    '***** Declarations
    Inherits Accuracy_Base_IM758X

    '***** Read Only Properties
    Protected Shared Table_Ea(,,) As Double = {
                                    {
                                        {0.581, 0.557, 0.532, 0.524},
                                        {1.005, 0.815, 0.71, 0.63},
                                        {3.622, 2.501, 1.7, 1.43}},
                                    {
                                        {0.652, 0.634, 0.621, 0.616},
                                        {0.858, 0.769, 0.71, 0.678},
                                        {1.72, 1.336, 1.06, 0.85}},
                                    {
                                        {0.652, 0.634, 0.621, 0.616},
                                        {0.858, 0.769, 0.71, 0.678},
                                        {1.72, 1.336, 1.06, 0.85}},
                                    {
                                        {0.86, 0.841, 0.823, 0.818},
                                        {1.093, 0.988, 0.92, 0.881},
                                        {2.068, 1.625, 1.31, 1.16}}}

    ''' <summary>
    ''' Indexed as (band from GetFreqIndexZsr, band from GetPowerIndex, Rate) with 3 x 3 x 4
    ''' entries. The entry is used directly as the base of Zs, with no exponent form.
    ''' </summary>
    Protected Shared Table_Zsr(,,) As Double = {
                                    {
                                        {41.7, 37.6, 34.3, 32.3},
                                        {75.4, 62.9, 49.4, 43.1},
                                        {495.66, 293.25, 185.7, 142.05}},
                                    {
                                        {61.7, 57.6, 54.3, 52.3},
                                        {95.4, 82.9, 69.4, 63.1},
                                        {515.66, 313.25, 205.7, 162.05}},
                                    {
                                        {111.7, 107.6, 104.3, 102.3},
                                        {145.4, 132.9, 119.4, 113.1},
                                        {565.66, 363.25, 255.7, 212.05}}}

    ''' <summary>
    ''' Same 3 x 3 x 4 layout, with bands from GetFreqIndexYor. The entry is used directly as the
    ''' base of Yo.
    ''' </summary>
    Protected Shared Table_Yor(,,) As Double = {
                                   {
                                        {15.6, 13.8, 12.3, 11.8},
                                        {48.0, 35.6, 25.5, 21.7},
                                        {277.15, 193.45, 122.5, 87.1}},
                                    {
                                        {35.6, 33.8, 32.3, 31.8},
                                        {68.0, 55.6, 45.5, 41.7},
                                        {297.15, 213.45, 142.5, 107.1}},
                                    {
                                        {45.6, 43.8, 42.3, 41.8},
                                        {78.0, 65.6, 55.5, 51.7},
                                        {307.15, 223.45, 152.5, 117.1}}}



    ''' <summary>残留インピーダンスによる確度計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcEa() As Boolean

        ' This step has no Try. A Rate outside 0 to 3 makes the indexing throw
        ' IndexOutOfRangeException out of CalcAccurZPh instead of setting ErrorMessage and
        ' returning False.
        Dim Result As Boolean = True          ' 結果
        Dim FreqIndex As Integer = 0          ' 周波数インデックス
        Dim PowerIndex As Integer = 0         ' パワーインデックス

        FreqIndex = GetFreqIndexEa(Me.Freq)   ' 周波数インデックス
        PowerIndex = GetPowerIndex(Me.Power)  ' パワーインデックス

        ' Ea is the table entry itself. Bands 1 and 2 read identical blocks of Table_Ea, so any
        ' Freq above 100 up to 500 gives the same Ea. Example: Freq = 1000, Power = 0, Rate = 0
        ' reads (3, 1, 0) = 1.093.
        Ea = Table_Ea(FreqIndex, PowerIndex, Rate)
        Return Result

    End Function


    ''' <summary>等価直列インピーダンスZs計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcZs() As Boolean

        Dim Result As Boolean = True          ' 結果
        Dim FreqIndex As Integer = 0          ' 周波数インデックス
        Dim PowerIndex As Integer = 0         ' パワーインデックス
        Dim Zs_temp As Double = 0.0           ' 計算途中結果

        Try
            FreqIndex = GetFreqIndexZsr(Me.Freq)   ' 周波数インデックス
            PowerIndex = GetPowerIndex(Me.Power)  ' パワーインデックス

            Zs_temp = Table_Zsr(FreqIndex, PowerIndex, Rate)
            ' Same inputs: GetFreqIndexZsr(1000) = 1, and entry (1, 1, 0) = 95.4, so Zs = (95.4 +
            ' 500) / 1000 = 0.5954. Past the last band the 0.5 * Freq term keeps growing while the
            ' table part stays fixed.
            Zs = (Zs_temp + 0.5 * Freq) / 1000.0

        Catch ex As Exception
            ErrorMessage = ex.Message
            Result = False
        End Try
        Return Result
    End Function

    ''' <summary>等価並列アドミタンスYo計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcYo() As Boolean

        Dim Result As Boolean = True          ' 結果
        Dim FreqIndex As Integer = 0          ' 周波数インデックス
        Dim PowerIndex As Integer = 0         ' パワーインデックス
        Dim Yo_temp As Double = 0.0           ' 計算途中結果

        Try
            FreqIndex = GetFreqIndexYor(Me.Freq)   ' 周波数インデックス
            PowerIndex = GetPowerIndex(Me.Power)  ' パワーインデックス

            Yo_temp = Table_Yor(FreqIndex, PowerIndex, Rate)
            ' Same inputs: entry (1, 1, 0) = 68.0, so Yo = (68 + 150) / 1e6 = 218e-6.
            Yo = (Yo_temp + 0.15 * Freq) / 1000000.0

        Catch ex As Exception
            ErrorMessage = ex.Message
            Result = False
        End Try
        Return Result
    End Function


    ''' <summary>残留コンダクタンスによる確度計算</summary>
    ''' <param name="Z">測定インピーダンス[Ω]</param>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcEb(Z As Double) As Boolean

        Dim Result As Boolean = True
        Try
            ' With Zs = 0.5954, Yo = 218e-6 and Z = 50: 0.011908 + 0.0109 = 0.022808, so Eb ≈
            ' 2.281 %. Z = 0 gives Infinity rather than an exception.
            Eb = (Zs / Math.Abs(Z) + Yo * Math.Abs(Z)) * 100.0

        Catch ex As Exception
            ErrorMessage = ex.Message
            Result = False
        End Try
        Return Result
    End Function


    ''' <summary>インピーダンス測定確度の計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcAccurZ() As Boolean

        Dim Result As Boolean = True
        Try
            ' Continuing the example: AccurZ = 1.093 + 2.281 ≈ 3.374 %.
            AccurZ = Ea + Eb
        Catch ex As Exception
            ErrorMessage = ex.Message
            Result = False
        End Try
        Return Result
    End Function


    ''' <summary>位相測定確度の計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcAccurPh() As Boolean

        Dim Result As Boolean = True
        Try
            ' 0.58 * 3.374 ≈ 1.957.
            AccurPh = 0.58 * (Ea + Eb)
        Catch ex As Exception
            ErrorMessage = ex.Message
            Result = False
        End Try
        Return Result
    End Function


    ''' <summary>コンストラクタ</summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>コンストラクタ</summary>
    ''' <param name="Freq">測定周波数[Hz]</param>
    ''' <param name="Power">測定信号レベル</param>
    ''' <param name="Rate">アベレージングレート</param>
    Public Sub New(Freq As Double, Power As Double, Rate As Integer)
        MyBase.New(Freq, Power, Rate)
    End Sub

    ''' <summary>周波数インデックスの取得</summary>
    ''' <returns>周波数インデックス</returns>
    Protected Function GetFreqIndexEa(Freq As Double) As Integer

        Dim Result As Integer = 0

        ' Four bands with inclusive upper edges: up to 100 gives 0, up to 300 gives 1, up to 500
        ' gives 2, and above gives 3, matching the first dimension of Table_Ea. NaN fails every
        ' test and lands in 3.
        If (Freq <= 100.0) Then
            ' 周波数≦100Hz
            Result = 0
        ElseIf (Freq > 100.0) And (Freq <= 300.0) Then
            ' 100Hz<周波数≦300Hz
            Result = 1
        ElseIf (Freq > 300.0) And (Freq <= 500.0) Then
            ' 300Hz<周波数≦500Hz
            Result = 2
        Else
            ' 500Hz<周波数
            Result = 3
        End If

        Return Result

    End Function
    ''' <summary>
    ''' Three bands split at 300 and 1000, with inclusive upper edges, matching the first dimension
    ''' of Table_Zsr. These edges differ from those of GetFreqIndexEa, so one Freq can fall into
    ''' different bands per table.
    ''' </summary>
    Protected Function GetFreqIndexZsr(Freq As Double) As Integer

        Dim Result As Integer = 0

        If (Freq <= 300.0) Then
            ' 周波数≦300Hz
            Result = 0
        ElseIf (Freq > 300.0) And (Freq <= 1000.0) Then
            ' 300Hz<周波数≦1000Hz
            Result = 1
        Else
            ' 1000Hz<周波数
            Result = 2
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Uses the same edges as GetFreqIndexZsr but is kept separate, so Table_Yor's bands can change
    ''' on their own.
    ''' </summary>
    Protected Function GetFreqIndexYor(Freq As Double) As Integer

        Dim Result As Integer = 0

        If (Freq <= 300.0) Then
            ' 周波数≦300Hz
            Result = 0
        ElseIf (Freq > 300.0) And (Freq <= 1000.0) Then
            ' 300Hz<周波数≦1000Hz
            Result = 1
        Else
            ' 1000Hz<周波数
            Result = 2
        End If
        Return Result
    End Function

    ''' <summary>パワーインデックスの取得</summary>
    ''' <returns>パワーインデックス</returns>
    Protected Function GetPowerIndex(Power As Double) As Integer

        Dim Result As Integer = 0

        ' Power >= 1 gives 0, strictly between -23 and 1 gives 1, and -23 or below gives 2,
        ' matching the three rows in every block. NaN lands in 2.
        If (Power >= 1.0) Then
            ' パワー≧1
            Result = 0
        ElseIf (Power > -23.0) And (Power < 1.0) Then
            ' -23<パワー<1
            Result = 1
        Else
            ' パワー≦-23
            Result = 2
        End If

        Return Result

    End Function

End Class
