' Converts impedance-analyzer readings between a magnitude-and-phase form (|Z| with phase in
' degrees) and the reading pairs chosen by a parameter code para from 0 to 5. It also maps a
' frequency to a range index that depends on the instrument model code. ConvToZPH and ConvToZPH2
' go from readings to |Z| and phase, the second using a fixed phase instead of a secondary
' reading, and ConvToPara goes the other way. All three use the angular frequency ω = 2πf and
' report an exception by showing a message box and returning False.
Partial Module Variable_lib

    ' インピーダンス測定の位相定数
    Public Const PHASE_R As Double = 0   '抵抗
    ''' <summary>
    ''' Phases are in degrees. ConvToPara uses PHASE_C and PHASE_L as its clamp range of -90 to 90.
    ''' </summary>
    Public Const PHASE_L As Double = 90  'インダクタ
    Public Const PHASE_C As Double = -90 'コンデンサ

    '******************************************
    '   周波数のインデックス算出
    '   パラメータ:freq, model
    '   返値:周波数のインデックス
    '******************************************
    Function GetFreqIndex(ByVal freq As Double, ByVal model As Integer) As Integer
        ' index starts at 0, so a frequency above the model's top range (above 5,000,000 for model
        ' 5) returns 0, the same as freq = 0.
        Dim index As Integer = 0

        Select Case model
            Case 5              ' 5=E4990A
                ' The first two bounds are exclusive and the rest inclusive: 100 gives 2, 1000
                ' gives 3, and 10000 still gives 3. A negative freq lands in index 1.
                If freq = 0 Then
                    index = 0
                ElseIf freq < 100 Then
                    index = 1
                ElseIf freq < 1000 Then
                    index = 2
                ElseIf freq <= 10000 Then
                    index = 3
                ElseIf freq <= 100000 Then
                    index = 4
                ElseIf freq <= 1000000 Then
                    index = 5
                ElseIf freq <= 5000000 Then
                    index = 6
                End If

            ' Model 9 adds index 7 for frequencies up to 8,000,000.
            Case 9               ' 9=E4990A-020
                If freq = 0 Then
                    index = 0
                ElseIf freq < 100 Then
                    index = 1
                ElseIf freq < 1000 Then
                    index = 2
                ElseIf freq <= 10000 Then
                    index = 3
                ElseIf freq <= 100000 Then
                    index = 4
                ElseIf freq <= 1000000 Then
                    index = 5
                ElseIf freq <= 5000000 Then
                    index = 6
                ElseIf freq <= 8000000 Then
                    index = 7
                End If
            ' Any other model stops at index 5 (up to 200,000), and higher frequencies return 0.
            Case Else
                If freq = 0 Then
                    index = 0
                ElseIf freq < 100 Then
                    index = 1
                ElseIf freq < 1000 Then
                    index = 2
                ElseIf freq <= 10000 Then
                    index = 3
                ElseIf freq <= 100000 Then
                    index = 4
                ElseIf freq <= 200000 Then
                    index = 5
                End If
        End Select

        Return index
    End Function

    '******************************************
    '   ZPH算出(測定値)
    '   パラメータ:ZPH値(ByRef)/測定値1(Double)/測定値2(Double)/測定パラメータ(Integer)/測定周波数(Double)
    '   返値   :計算成否(Boolean)
    '******************************************
    Function ConvToZPH(ByRef z As Double, ByRef ph As Double, _
                       ByVal val_main As Double, ByVal val_sub As Double, _
                       ByVal para As Integer, ByVal freq As Double) As Boolean
        Dim ret As Boolean = False
        ' With freq = 0, ω is 0, so the reactive cases divide by zero.
        Dim radFreq As Double = 2 * Math.PI * freq

        Try
            ' Double division by zero does not throw, so zero readings or a zero frequency give
            ' Infinity or NaN instead of reaching the catch. An unknown para leaves z and ph
            ' unassigned and still returns True.
            Select Case para
                Case 0 'ZPHの場合はそのまま
                    z = Math.Abs(val_main)
                    ph = val_sub
                Case 1
                    ' For example, val_sub = 0 makes 1/val_sub Infinity, atan gives 90 degrees,
                    ' and the sign step below turns the phase into -90.
                    z = Math.Abs(-1.0 / (radFreq * val_main * Math.Sin(Math.Atan(1.0 / val_sub))))  '|Z| = 1/(ω * |Y| * |sin(-1*Θ)|)
                    ph = Math.Atan(1.0 / val_sub) * (180.0 / Math.PI)               'Θ = tan(-1)(G/B)
                    ' Cases 1 and 2 force the phase to zero or below, while cases 3 and 4 force it
                    ' to zero or above through Math.Abs.
                    If (ph > 0.0) Then ph = ph * (-1.0)
                Case 2
                    z = Math.Abs(Math.Sin(-1.0 * Math.Atan(1.0 / val_sub)) / (radFreq * val_main))  '|Z| = |sin(-1*Θ)|/(ω * |Y|)
                    ph = Math.Atan(1.0 / val_sub) * (180.0 / Math.PI)               'Θ = tan(-1)(G/B)
                    If (ph > 0.0) Then ph = ph * (-1.0)
                Case 3
                    ' For example, freq = 1000, val_main = 0.001 and val_sub = 1 give atan(1) = 45
                    ' degrees, so z = 6283.2 × 0.001 / 0.7071 ≈ 8.886 and ph = 45.
                    z = Math.Abs(radFreq * val_main / Math.Sin(Math.Atan(val_sub)))  '|Z| = ω * |Lp|/|sin(Θ)|
                    ph = Math.Atan(val_sub) * (180.0 / Math.PI)               'Θ = tan(-1)(D)
                    ph = Math.Abs(ph)
                Case 4
                    z = Math.Abs(-1.0 * radFreq * val_main * Math.Sin(-1 * Math.Atan(val_sub)))  '|Z| = -1*ω * |Cp|*|sin(-1*Θ)|
                    ph = Math.Atan(val_sub) * (180.0 / Math.PI)               'Θ = tan(-1)(D)
                    ph = Math.Abs(ph)
                Case 5
                    z = Math.Abs(val_main)           '|Z| = |Rdc|
                    ph = 0.0                          'Θ = 0
            End Select

            ret = True
        Catch ex As Exception
            MessageBox.Show(My.Resources.ErrConvToZPH + vbCrLf + ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ret = False
        End Try

        Return ret
    End Function

    '******************************************
    '   ZPH算出
    '   パラメータ:ZPH値(ByRef)/測定値1(Double)/測定パラメータ(Integer)/測定周波数(Double)
    '   返値   :計算成否(Boolean)
    '******************************************
    Function ConvToZPH2(ByRef z As Double, ByRef ph As Double, _
                       ByVal val_main As Double, _
                       ByVal para As Integer, ByVal freq As Double) As Boolean
        Dim ret As Boolean = False
        Dim radFreq As Double = 2 * Math.PI * freq

        Try
            ' Sin of ±90 degrees is ±1 within rounding, so cases 1 and 2 reduce to z =
            ' 1/(ω·|val_main|) and cases 3 and 4 to z = ω·|val_main|. Case 0 sets the phase to 0
            ' rather than taking it from a reading.
            Select Case para
                Case 0 'ZPHの場合はそのまま
                    z = Math.Abs(val_main)
                    ph = 0.0
                Case 1
                    z = Math.Abs(-1.0 / (radFreq * val_main * Math.Sin(PHASE_C * Math.PI / 180.0)))  '|Z| = 1/(ω * |Y| * |sin(-1*Θ)|)
                    ph = PHASE_C                 'Θ = tan(-1)(G/B)
                Case 2
                    z = Math.Abs(Math.Sin(PHASE_C * Math.PI / 180.0) / (radFreq * val_main))  '|Z| = |sin(-1*Θ)|/(ω * |Y|)
                    ph = PHASE_C                 'Θ = tan(-1)(G/B)
                Case 3
                    z = Math.Abs(radFreq * val_main / Math.Sin(PHASE_L * Math.PI / 180.0))  '|Z| = ω * |Lp|/|sin(Θ)|
                    ph = PHASE_L  'Θ = tan(-1)(D)
                Case 4
                    z = Math.Abs(-1.0 * radFreq * val_main * Math.Sin(PHASE_C * Math.PI / 180.0))  '|Z| = -1*ω * |Cp|*|sin(-1*Θ)|
                    ph = PHASE_L  'Θ = tan(-1)(D)
                Case 5
                    z = Math.Abs(val_main)           '|Z| = |Rdc|
                    ph = 0.0                          'Θ = 0
            End Select

            ret = True
        Catch ex As Exception
            MessageBox.Show(My.Resources.ErrConvToZPH + vbCrLf + ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ret = False
        End Try

        Return ret
    End Function

    '******************************************
    '   パラメータ値算出
    '   パラメータ:z(Double)/ph(Double)/測定値1(ByRef)/測定値2(ByRef)/測定パラメータ(Integer)/測定周波数(Double)
    '   返値   :計算成否(Boolean)
    '******************************************
    Function ConvToPara(ByVal z As Double, ByVal ph As Double, _
                       ByRef val_main As Double, ByRef val_sub As Double, _
                       ByVal para As Integer, ByVal freq As Double) As Boolean
        Dim ret As Boolean = False
        Dim radFreq As Double = 2 * Math.PI * freq
        Dim theta_rad As Double = ph * (Math.PI / 180.0)
        Dim phase_local As Double

        '位相の制約(PHASE_C<=Θ<=PHASE_L)
        If ph < PHASE_C Then
            phase_local = PHASE_C
        ElseIf ph > PHASE_L Then
            phase_local = PHASE_L
        Else
            phase_local = ph
        End If

        Dim phase_rad As Double = phase_local * (Math.PI / 180.0)

        Try
            Select Case para
                ' Cases 0 and 5 do not use freq, and case 5 always returns a secondary value of 0.
                Case 0
                    val_main = z	 '|Z|　<ZPH>
                    val_sub = ph	 'Θ
                Case 5
                    val_main = z
                    val_sub = 0.0
                Case 1
                    ' At ph = 0 the sine is zero, so val_main becomes -Infinity and val_sub
                    ' +Infinity, with no exception.
                    val_main = -1.0 / (radFreq * Math.Abs(z) * Math.Sin(phase_rad))      'Y = 1/(|Z|*sin(theta))
                    val_sub = Math.Cos(theta_rad) / Math.Abs(Math.Sin(theta_rad))     'G = |cos(theta)|/|sin(theta)|
                Case 2
                    val_main = Math.Sin(-1 * phase_rad) / Math.Abs(z) / radFreq              'Y = sin(-1*theta)/|Z|
                    val_sub = Math.Cos(theta_rad) / Math.Abs(Math.Sin(theta_rad))     'G = |cos(theta)|/|sin(theta)|
                Case 3
                    ' This is the inverse of ConvToZPH case 3. For example, z ≈ 8.886, ph = 45 and
                    ' freq = 1000 give val_main ≈ 8.886 × 0.7071 / 6283.2 ≈ 0.001 and val_sub = 1.
                    val_main = (Math.Abs(z) * Math.Sin(phase_rad)) / radFreq        'Lp = |Z|*sin(Θ)/ω
                    val_sub = Math.Abs(Math.Sin(theta_rad)) / Math.Cos(theta_rad)     'D = |sin(theta)|/cos(theta)
                Case 4
                    ' Simplifies to |Z|/(ω·sin θ), using the clamped phase.
                    val_main = -1.0 / (radFreq * (Math.Sin(-1 * phase_rad) / Math.Abs(z)))       'Cp = -1/(ω*(sin(-1*theta)/|Z|))
                    val_sub = Math.Abs(Math.Sin(theta_rad)) / Math.Cos(theta_rad)     'D = |sin(theta)|/cos(theta)
            End Select

            ret = True
        Catch ex As Exception
            MessageBox.Show(My.Resources.ErrConvToPara + vbCrLf + ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ret = False
        End Try

        Return ret
    End Function


End Module
