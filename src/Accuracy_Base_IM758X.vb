''' <summary>
''' Accuracy_Base_IM758X クラス
''' 基本確度クラス ＩＭ７５８０Ａシリーズ、ＩＭ７５８３、ＩＭ７５８７
''' </summary>
Public MustInherit Class Accuracy_Base_IM758X

    '***** Enumerations

    '***** Structures

    '***** Declarations

    '***** Read Only Properties
    ''' <summary>測定周波数[MHz]</summary>
    Public Property Freq() As Double

    ''' <summary>測定信号レベル[dBm]</summary>
    Public Property Power() As Double

    ''' <summary>アベレージングレート</summary>
    Public Property Rate() As Integer

    ''' <summary>残留インピーダンスによる確度[%]</summary>
    Public Property Ea() As Double

    ''' <summary>等価直列インピーダンス[Ω]</summary>
    Public Property Zs() As Double

    ''' <summary>等価並列アドミタンス[S]</summary>
    Public Property Yo() As Double

    ''' <summary>残留コンダクタンスによる確度[%]</summary>
    Public Property Eb() As Double

    ''' <summary>インピーダンス測定確度[%]</summary>
    Public Property AccurZ() As Double

    ''' <summary>インピーダンス測定確度[deg]</summary>
    Public Property AccurPh() As Double

    ''' <summary>抵抗比測定確度[%]</summary>
    Public Property AccurRDC() As Double

    ''' <summary>最小(Z)[Ω]</summary>
    Public Property MinZ() As Double

    ''' <summary>最大(Z)[Ω]</summary>
    Public Property MaxZ() As Double

    ''' <summary>最小(θ)[deg]</summary>
    Public Property MinPh() As Double

    ''' <summary>最大(θ)[deg]</summary>
    Public Property MaxPh() As Double

    ''' <summary>
    ''' Holds the exception text from the last calculation step that failed inside a Try in a
    ''' derived class. Only the constructors reset it to an empty string, so text from an earlier
    ''' failure survives later successful calls.
    ''' </summary>
    Public Property ErrorMessage As String
    '***** Methods

    ''' <summary>コンストラクタ</summary>
    Public Sub New()

        ' 初期化
        Me.Freq = 0.0
        ' Every input and result property starts at zero and ErrorMessage starts empty. Results
        ' read before any calculation are therefore 0, and CalcMinMaxZPh run first gives MinZ =
        ' MaxZ = Z and MinPh = MaxPh = Ph.
        Me.Power = 0.0
        Me.Rate = 0
        Me.Ea = 0.0
        Me.Zs = 0.0
        Me.Yo = 0.0
        Me.Eb = 0.0
        Me.AccurZ = 0.0
        Me.AccurPh = 0.0
        Me.AccurRDC = 0.0
        Me.MinZ = 0.0
        Me.MaxZ = 0.0
        Me.MinPh = 0.0
        Me.MaxPh = 0.0
        Me.ErrorMessage = ""

        Freq = 0.0
        Power = 0.0
        Rate = 0
        Ea = 0.0
        Zs = 0.0
        Yo = 0.0
        Eb = 0.0
        AccurZ = 0.0
        AccurPh = 0.0
        AccurRDC = 0.0
        MinZ = 0.0
        MaxZ = 0.0
        MinPh = 0.0
        MaxPh = 0.0
        ErrorMessage = ""

    End Sub

    ''' <summary>コンストラクタ</summary>
    ''' <param name="Freq">測定周波数[Hz]</param>
    ''' <param name="Power">測定信号レベル</param>
    ''' <param name="Rate">アベレージングレート</param>
    Public Sub New(Freq As Double, Power As Double, Rate As Integer)

        ' 初期化
        Me.Freq = 0.0                     '　測定周波数
        Me.Power = 0.0                    '　測定信号レベル
        Me.Rate = 0                       '　アベレージングレート
        ' No parameter shadows these names, so the unqualified form reaches the properties
        ' directly.
        Ea = 0.0
        Zs = 0.0
        Yo = 0.0
        Eb = 0.0
        AccurZ = 0.0
        AccurPh = 0.0
        AccurRDC = 0.0
        MinZ = 0.0
        MaxZ = 0.0
        MinPh = 0.0
        MaxPh = 0.0
        ErrorMessage = ""


        ' Inside this constructor the parameters hide the properties of the same name, so Me. is
        ' required here. Plain Freq would mean the argument. These assignments come after the
        ' zeroing, so the arguments are what remain.
        Me.Freq = Freq
        Me.Power = Power
        Me.Rate = Rate

    End Sub

    ''' <summary>測定条件を設定する</summary>
    ''' <param name="Freq">測定周波数[Hz]</param>
    ''' <param name="Power">測定信号レベル[dBm]</param>
    ''' <param name="Rate">アベレージングレート</param>
    Public Sub SetParameter(Freq As Double, Power As Double, Rate As Integer)

        ' Only the three inputs change. Every result property keeps its previous value until
        ' CalcAccurZPh and then CalcMinMaxZPh are run again.
        Me.Freq = Freq
        Me.Power = Power
        Me.Rate = Rate

    End Sub

    ''' <summary>インピーダンス及び位相確度計算</summary>
    ''' <param name="Z">測定インピーダンス[Ω]</param>
    ''' <returns>True:計算成功</returns>
    Public Overridable Function CalcAccurZPh(Z As Double) As Boolean

        ' The steps run in a fixed order because each one reads properties that earlier steps set.
        ' CalcEb reads Zs and Yo, and CalcAccurZ and CalcAccurPh read Ea and Eb.
        Dim Result As Boolean = True

        Result = CalcEa()                    ' Residual Impedance error, Soft only
        ' Each step runs only if every step before it returned True. On the first False the rest
        ' are skipped, so earlier results are fresh while later ones keep the values from a
        ' previous call.
        If Result = True Then

            Result = CalcZs()                ' Equivalent Series Impedance Zs
            If Result = True Then

                Result = CalcYo()            ' Equivalent Parallel Admittance Yo
                If Result = True Then

                    Result = CalcEb(Z)       ' Residual Conductance error, Soft only
                    If Result = True Then

                        Result = CalcAccurZ()                 ' Impedance Measurement Accuracy
                        If Result = True Then

                            Result = CalcAccurPh()            ' Phase Measurement Accuracy

                        End If
                    End If
                End If

            End If

        End If

        ' Returns True only when all six steps succeeded. On False, ErrorMessage holds the text of
        ' the exception the failing step caught.
        Return Result

    End Function

    ''' <summary>最小最大インピーダンス及び位相計算</summary>
    ''' <param name="Z">測定インピーダンス[Ω]</param>
    ''' <param name="Ph">測定位相[deg]</param>
    Public Overridable Sub CalcMinMaxZPh(Z As Double, Ph As Double)

        ' Uses AccurZ and AccurPh as left by the last CalcAccurZPh, so call that first. AccurZ is
        ' a percentage: Z = 100 with AccurZ = 2 gives MinZ = 98 and MaxZ = 102. AccurPh is added
        ' and subtracted directly: Ph = -30 with AccurPh = 1.16 gives -31.16 to -28.84.
        MinZ = Z * (1.0 - AccurZ / 100.0)
        MaxZ = Z * (1.0 + AccurZ / 100.0)
        MinPh = Ph - AccurPh
        MaxPh = Ph + AccurPh

    End Sub

    ''' <summary>直流抵抗比測定確度計算</summary>
    ''' <param name="DCR">測定抵抗比[ρ]</param>
    Public Overridable Sub CalcAccurRDC(DCR As Double)

        ' Independent of CalcAccurZPh and of Freq, Power and Rate. For DCR = 1, (0.05 + 0.0001) *
        ' 100 = 5.01, so AccurRDC = 6.01. The 0.05/DCR term dominates small ratios and DCR/10000
        ' dominates large ones. DCR = 0 is a Double division by zero, which gives Infinity rather
        ' than an exception.
        AccurRDC = 1.0 + (0.05 / DCR + DCR / 10000.0) * 100.0      ' 直流抵抗比測定確度

    End Sub

    ''' <summary>残留インピーダンスによる確度計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected MustOverride Function CalcEa() As Boolean

    ''' <summary>等価直列インピーダンスZs計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected MustOverride Function CalcZs() As Boolean

    ''' <summary>等価並列アドミタンスYo計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected MustOverride Function CalcYo() As Boolean

    ''' <summary>並列コンダクタンスによる確度計算</summary>
    ''' <param name="Z">測定インピーダンス[Ω]</param>
    ''' <returns>True:計算成功</returns>
    Protected MustOverride Function CalcEb(Z As Double) As Boolean

    ''' <summary>インピーダンス測定確度の計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected MustOverride Function CalcAccurZ() As Boolean

    ''' <summary>位相測定確度の計算</summary>
    ''' <returns>True:計算成功</returns>
    Protected MustOverride Function CalcAccurPh() As Boolean

End Class
