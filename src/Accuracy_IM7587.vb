''' <summary>
''' IM7587　確度クラス
''' </summary>
Public Class Accuracy_IM7587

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
                                        {0.86, 0.841, 0.823, 0.818},
                                        {1.093, 0.988, 0.92, 0.881},
                                        {2.068, 1.625, 1.31, 1.16}},
                                    {
                                        {2.066, 2.037, 2.025, 2.02},
                                        {2.381, 2.228, 2.128, 2.113},
                                        {5.773, 4.156, 3.423, 3.133}},
                                    {
                                        {4.539, 4.5, 4.46, 4.437},
                                        {4.867, 4.753, 4.608, 4.547},
                                        {9.748, 7.682, 6.468, 5.874}}}

    ''' <summary>
    ''' Same layout as Table_Ea but with five frequency blocks from GetFreqIndexZsr. The first three
    ''' blocks repeat the values of Accuracy_IM7583's table. Block 3 differs from block 2 only in
    ''' its power-index-0 row.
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
                                        {565.66, 363.25, 255.7, 212.05}},
                                    {
                                        {112.8, 108.7, 104.7, 103.9},
                                        {145.4, 132.9, 119.4, 113.1},
                                        {565.66, 363.25, 255.7, 212.05}},
                                    {
                                        {212.8, 208.7, 204.7, 203.9},
                                        {245.4, 232.9, 219.4, 213.1},
                                        {665.66, 463.25, 355.7, 312.05}}}

    ''' <summary>
    ''' Five blocks from GetFreqIndexYor, each 3 x 4. The first three repeat Accuracy_IM7583's
    ''' Table_Yor, and the entry is used directly as the base of Yo.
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
                                        {307.15, 223.45, 152.5, 117.1}},
                                    {
                                        {75.6, 73.8, 72.3, 71.8},
                                        {108.0, 95.6, 85.5, 81.7},
                                        {337.15, 253.45, 182.5, 147.1}},
                                    {
                                        {143.2, 140.2, 135.9, 134.6},
                                        {168.0, 155.6, 145.5, 141.7},
                                        {397.15, 313.45, 242.5, 207.1}}}

    ''' <summary>残留インピーダンスによる確度計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcEa() As Boolean

        ' This step has no Try, so a Rate outside 0 to 3 throws IndexOutOfRangeException out of
        ' CalcAccurZPh rather than returning False.
        Dim Result As Boolean = True          ' 結果
        Dim FreqIndex As Integer = 0          ' 周波数インデックス
        Dim PowerIndex As Integer = 0         ' パワーインデックス

        FreqIndex = GetFreqIndexEa(Me.Freq)   ' 周波数インデックス
        PowerIndex = GetPowerIndex(Me.Power)  ' パワーインデックス

        ' Example: Freq = 1500, Power = -30, Rate = 3 takes Ea band 3 (above 1300, up to 1800) and
        ' power index 2, so Ea = Table_Ea(3, 2, 3) = 3.133.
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
            ' Same inputs: band 3, entry (3, 2, 3) = 212.05, so Zs = (212.05 + 750) / 1000 =
            ' 0.96205.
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
            ' Same inputs: entry (3, 2, 3) = 147.1, so Yo = (147.1 + 225) / 1e6 = 372.1e-6.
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
            ' With Z = 1000 the Yo term dominates: 0.00096205 + 0.3721 ≈ 0.37306, so Eb ≈ 37.31 %.
            ' Z = 0 gives Infinity rather than an exception.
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
            ' Continuing the example: AccurZ = 3.133 + 37.306 ≈ 40.44 %.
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
            ' 0.58 * 40.44 ≈ 23.45.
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

        ' Five bands with inclusive upper edges at 100, 500, 1300 and 1800, matching the five
        ' blocks of Table_Ea. NaN fails every test and lands in 4.
        If (Freq <= 100.0) Then
            ' 周波数≦100Hz
            Result = 0
        ElseIf (Freq > 100.0) And (Freq <= 500.0) Then
            ' 100Hz<周波数≦500Hz
            Result = 1
        ElseIf (Freq > 500.0) And (Freq <= 1300.0) Then
            ' 500Hz<周波数≦1300Hz
            Result = 2
        ElseIf (Freq > 1300.0) And (Freq <= 1800.0) Then
            ' 1300Hz<周波数≦1800Hz
            Result = 3
        Else
            ' 1800Hz<周波数
            Result = 4
        End If
        Return Result
    End Function
    Protected Function GetFreqIndexZsr(Freq As Double) As Integer

        Dim Result As Integer = 0

        ' Edges at 300, 1000, 1300 and 1800. Below 1300 they differ from GetFreqIndexEa, so Freq =
        ' 200 gives Ea band 1 but Zsr band 0.
        If (Freq <= 300.0) Then
            ' 周波数≦300Hz
            Result = 0
        ElseIf (Freq > 300.0) And (Freq <= 1000.0) Then
            ' 300Hz<周波数≦1000Hz
            Result = 1
        ElseIf (Freq > 1000.0) And (Freq <= 1300.0) Then
            ' 1000Hz<周波数≦1300Hz
            Result = 2
        ElseIf (Freq > 1300.0) And (Freq <= 1800.0) Then
            ' 1300Hz<周波数≦1800Hz
            Result = 3
        Else
            ' 1800Hz<周波数
            Result = 4
        End If
        Return Result
    End Function
    Protected Function GetFreqIndexYor(Freq As Double) As Integer

        Dim Result As Integer = 0

        ' Uses the same edges as GetFreqIndexZsr, so Zs and Yo always read the same first index of
        ' their tables.
        If (Freq <= 300.0) Then
            ' 周波数≦300Hz
            Result = 0
        ElseIf (Freq > 300.0) And (Freq <= 1000.0) Then
            ' 300Hz<周波数≦1000Hz
            Result = 1
        ElseIf (Freq > 1000.0) And (Freq <= 1300.0) Then
            ' 1000Hz<周波数≦1300Hz
            Result = 2
        ElseIf (Freq > 1300.0) And (Freq <= 1800.0) Then
            ' 1300Hz<周波数≦1800Hz
            Result = 3
        Else
            ' 1800Hz<周波数
            Result = 4
        End If
        Return Result
    End Function


    ''' <summary>パワーインデックスの取得</summary>
    ''' <returns>パワーインデックス</returns>
    Protected Function GetPowerIndex(Power As Double) As Integer

        Dim Result As Integer = 0

        ' Power >= 1 gives 0, strictly between -23 and 1 gives 1, and -23 or below gives 2. This
        ' matches the three rows of each block in all three tables.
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
