''' <summary>
''' IM7580A　確度クラス
''' </summary>
Public Class Accuracy_IM7580A

    '***** Enumerations
    '***** Structures
    '***** Declarations
    Inherits Accuracy_Base_IM758X

    '***** Read Only Properties
    Protected Shared Table_Eoff(,,) As Double = {
                                    {
                                        {0.24, 0.18, 0.15, 0.12},
                                        {-1.3, -1.4, -1.5, -1.6}},
                                    {
                                        {0.09, 0.06, 0.036, 0.03},
                                        {-1.8, -2.0, -2.15, -2.3}},
                                    {
                                        {0.108, 0.078, 0.039, 0.036},
                                        {-1.75, -1.9, -2.1, -2.25}}}

    ''' <summary>
    ''' Indexed as (band from GetFreqIndexZoff, band from GetPowerIndex, Rate), with only two
    ''' frequency blocks where Table_Eoff has three. Row 0 of each block is used directly as a
    ''' value; row 1 is used as an exponent offset in CalcZs.
    ''' </summary>
    Protected Shared Table_Zoff(,,) As Double = {
                                    {
                                        {36.0, 27.0, 21.0, 15.0},
                                        {0.9, 0.8, 0.7, 0.6}},
                                    {
                                        {13.5, 9.0, 5.1, 3.9},
                                        {0.35, 0.2, 0.0, -0.15}}}

    ''' <summary>
    ''' Same layout as Table_Zoff, with bands from GetFreqIndexYoff. Row 1 feeds the exponent form
    ''' in CalcYo.
    ''' </summary>
    Protected Shared Table_Yoff(,,) As Double = {
                                   {
                                        {15.0, 12.0, 6.6, 5.4},
                                        {0.6, 0.5, 0.4, 0.3}},
                                    {
                                        {7.5, 5.7, 3.3, 2.4},
                                        {0.1, 0.0, -0.2, -0.4}}}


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


    ''' <summary>残留インピーダンスによる確度計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcEa() As Boolean

        Dim Result As Boolean = True          ' 結果
        Dim FreqIndex As Integer = 0          ' 周波数インデックス
        Dim PowerIndex As Integer = 0         ' パワーインデックス
        Dim Ea_temp As Double = 0.0           ' 計算途中結果

        Try
            ' Rate is the third index of every table here, so it must be 0 to 3. Any other value
            ' throws IndexOutOfRangeException, which the Catch turns into ErrorMessage and a False
            ' result.
            FreqIndex = GetFreqIndexEoff(Me.Freq)  ' 周波数インデックス
            PowerIndex = GetPowerIndex(Me.Power)   ' パワーインデックス

            Ea_temp = Table_Eoff(FreqIndex, PowerIndex, Rate)

            ' At Power >= -7 (PowerIndex 0) the table value is used as is. The three frequency
            ' bands differ in the slope of the power term and in the base added: 1.0 for band 0,
            ' and 0.5 for bands 1 and 2.
            If FreqIndex = 0 Then
                If PowerIndex = 0 Then
                    Ea_temp = Ea_temp
                Else
                    ' Below -7 the table value becomes an exponent offset. For Power = -10 and
                    ' Rate 0 the offset is -1.3, and 10^(0.43 - 1.3) ≈ 0.135; times 3 this is ≈
                    ' 0.405, so Ea ≈ 1.405.
                    Ea_temp = 3.0 * Math.Pow(10.0, (-0.043 * Power + Ea_temp))
                End If
                ' 確度
                Ea = (1.0 + (Ea_temp))
            ElseIf FreqIndex = 1 Then
                If PowerIndex = 0 Then
                    Ea_temp = Ea_temp
                Else
                    ' Band 1 takes a slope of -0.046 on Power.
                    Ea_temp = 3.0 * Math.Pow(10.0, (-0.046 * Power + Ea_temp))
                End If
                ' 確度
                Ea = (0.5 + (Ea_temp))
            ElseIf FreqIndex = 2 Then
                If PowerIndex = 0 Then
                    Ea_temp = Ea_temp
                Else
                    ' Band 2 takes a slope of -0.048 on Power.
                    Ea_temp = 3.0 * Math.Pow(10.0, (-0.048 * Power + Ea_temp))
                End If
                ' 確度
                Ea = (0.5 + (Ea_temp))
            End If

        Catch ex As Exception
            ErrorMessage = ex.Message
            Result = False
        End Try
        Return Result

    End Function

    ''' <summary>等価直列インピーダンスZs計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected Overrides Function CalcZs() As Boolean

        Dim Result As Boolean = True          ' 結果
        Dim FreqIndex As Integer = 0          ' 周波数インデックス
        Dim PowerIndex As Integer = 0         ' パワーインデックス
        Dim Zs_temp As Double = 0.0           ' 計算途中結果
        Dim Zsr As Double = 0.0               ' Zsr

        Try
            ' Band 0 uses a base of 50 and a slope of -0.042; band 1 uses a base of 20 and a slope
            ' of -0.048. The 0.5 * Freq term is added after the band value.
            FreqIndex = GetFreqIndexZoff(Me.Freq)  ' 周波数インデックス
            PowerIndex = GetPowerIndex(Me.Power)   ' パワーインデックス

            ' Example: Freq = 0.1, Power = 0, Rate = 0 takes band 0 and the direct value 36.0, so
            ' Zs = (50 + 36 + 0.05) / 1000 = 0.08605.
            Zs_temp = Table_Zoff(FreqIndex, PowerIndex, Rate)
            If FreqIndex = 0 Then
                If PowerIndex = 0 Then
                    Zs_temp = Zs_temp
                Else
                    Zs_temp = 3.0 * Math.Pow(10.0, (-0.042 * Power + Zs_temp))
                End If
                Zsr = 50.0
            ElseIf FreqIndex = 1 Then
                If PowerIndex = 0 Then
                    Zs_temp = Zs_temp
                Else
                    Zs_temp = 3.0 * Math.Pow(10.0, (-0.048 * Power + Zs_temp))
                End If
                Zsr = 20.0
            End If

            ' 等価直列インピーダンス
            Zs = (Zsr + Zs_temp + (0.5 * Freq)) / 1000.0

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
        Dim Yor As Double = 0.0               ' Yor

        Try
            ' Band 0 multiplies the exponent form by 6 with a slope of -0.043; band 1 multiplies
            ' by 3 with a slope of -0.046.
            FreqIndex = GetFreqIndexYoff(Me.Freq)  ' 周波数インデックス
            PowerIndex = GetPowerIndex(Me.Power)   ' パワーインデックス

            Yo_temp = Table_Yoff(FreqIndex, PowerIndex, Rate)
            If FreqIndex = 0 Then
                If PowerIndex = 0 Then
                    Yo_temp = Yo_temp
                Else
                    Yo_temp = 6.0 * Math.Pow(10.0, (-0.043 * Power + Yo_temp))
                End If
            Else
                If PowerIndex = 0 Then
                    Yo_temp = Yo_temp
                Else
                    Yo_temp = 3.0 * Math.Pow(10.0, (-0.046 * Power + Yo_temp))
                End If
            End If
            ' 200 / 1000 is floating-point division, so this threshold is 0.2 and separate from
            ' the table split at 1.0. For Freq = 0.1, Power = 0, Rate = 0: Yo_temp = 15 and Yor =
            ' 120, so Yo = (120 + 15 + 0.015) / 1e6 = 135.015e-6.
            If Freq < 200 / 1000 Then
                Yor = 120.0
            Else
                Yor = 30.0
            End If
            ' 等価並列アドミタンス
            Yo = (Yor + Yo_temp + (0.15 * Freq)) / 1000000.0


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
            ' The Zs term dominates for small |Z| and the Yo term for large |Z|. With Zs =
            ' 0.08605, Yo = 135.015e-6 and Z = 50: 0.001721 + 0.006751 ≈ 0.008472, so Eb ≈ 0.847
            ' %. Z = 0 yields Infinity without an exception, so this step still returns True.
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
            ' Continuing the example, Ea = 1.0 + 0.24 = 1.24, so AccurZ ≈ 1.24 + 0.847 = 2.087 %.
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
            ' The same sum scaled by 0.58: 0.58 * 2.087 ≈ 1.211.
            AccurPh = 0.58 * (Ea + Eb)
        Catch ex As Exception
            ErrorMessage = ex.Message
            Result = False
        End Try
        Return Result
    End Function

    ''' <summary>周波数インデックスの取得</summary>
    ''' <returns>周波数インデックス</returns>
    Protected Function GetFreqIndexEoff(Freq As Double) As Integer

        Dim Result As Integer = 0

        ' Below 1.0 gives 0, 1.0 to 100.0 inclusive gives 1, and above 100.0 gives 2, matching the
        ' three first-dimension blocks of Table_Eoff. NaN fails both tests and falls to 2.
        If (Freq < 1.0) Then
            ' 周波数<1Hz
            Result = 0
        ElseIf (Freq >= 1.0) And (Freq <= 100.0) Then
            ' 1Hz≦周波数≦100Hz
            Result = 1
        Else
            ' 100Hz<周波数
            Result = 2
        End If

        Return Result

    End Function
    ''' <summary>周波数インデックスの取得</summary>
    ''' <returns>周波数インデックス</returns>
    Protected Function GetFreqIndexZoff(Freq As Double) As Integer

        Dim Result As Integer = 0

        ' A single split at 1.0 matches the two blocks of Table_Zoff; 1.0 itself belongs to band
        ' 1.
        If (Freq < 1.0) Then
            ' 周波数<1Hz
            Result = 0
        Else
            ' 1Hz≦周波数
            Result = 1
        End If

        Return Result

    End Function
    ''' <summary>周波数インデックスの取得</summary>
    ''' <returns>周波数インデックス</returns>
    Protected Function GetFreqIndexYoff(Freq As Double) As Integer

        Dim Result As Integer = 0

        ' Uses the same split as GetFreqIndexZoff, but is kept separate, so Table_Yoff's band edge
        ' can change on its own.
        If (Freq < 1.0) Then
            ' 周波数<1Hz
            Result = 0
        Else
            ' 1Hz≦周波数
            Result = 1
        End If

        Return Result

    End Function
    ''' <summary>パワーインデックスの取得</summary>
    ''' <returns>パワーインデックス</returns>
    Protected Function GetPowerIndex(Power As Double) As Integer

        Dim Result As Integer = 0

        ' -7 itself belongs to index 0. NaN compares false and lands in index 1, where the table
        ' value is treated as an exponent offset.
        If (Power >= -7.0) Then
            ' パワー≧-7
            Result = 0
        Else
            ' パワー<-7
            Result = 1
        End If

        Return Result

    End Function

End Class
