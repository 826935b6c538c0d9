''' <summary>
''' Builds the list of sweep points for the LCR sweep dialog from a start value, a stop value, a
''' point count and a scale choice, and writes one formatted value per line into Form_LCR_Sweep's
''' point list text box. The load handler limits the scale choice according to
''' Form_LCR_Sweep.Get_LCR_Sweepmode. The OK handler parses the inputs, checks start and stop
''' through ValueCheck_StartStop, then spaces the points linearly or logarithmically. Each point is
''' rounded and formatted by SetValueStep, which hands frequency sweeps to SetValueStepFreq. Both
''' the checks and the formatting branch on Variable.Model and on the sweep mode read from
''' Form_LCR_Sweep, so both must be set before the dialog is used.
''' </summary>
Public Class Form_LCR_SweepPoint

    Private Sub Form_LCR_SweepPoint_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The icon depends on Variable_lib.IsModel35XX: the LCR resource when it returns True,
        ' otherwise the ANA resource.
        Me.Icon = If(Variable_lib.IsModel35XX(), My.Resources.LCR, My.Resources.ANA)

        ' 未選択時は２行目をデフォルトとする
        If Me.Cbx_LCR_sweep_scale.SelectedIndex <> 0 And _
            Me.Cbx_LCR_sweep_scale.SelectedIndex <> 1 Then
            ' The OK handler's scale Select handles only index 0 (log) and index 1 (linear), so
            ' forcing one of them here keeps that handler from writing an empty list.
            Me.Cbx_LCR_sweep_scale.SelectedIndex = 1
        End If

        ' Update available scale
        Select Case Variable.Model
            Case 0 To 4

                ' Only sweep mode 0 may pick a scale; every other mode is pinned to index 1,
                ' linear spacing, and the box is locked. Both model branches apply the same rule.
                Select Case Form_LCR_Sweep.Get_LCR_Sweepmode()
                    Case 0
                        Me.Cbx_LCR_sweep_scale.Enabled = True

                    Case Else
                        Me.Cbx_LCR_sweep_scale.SelectedIndex = 1
                        Me.Cbx_LCR_sweep_scale.Enabled = False

                End Select

            Case Else
                Select Case Form_LCR_Sweep.Get_LCR_Sweepmode()
                    Case 0
                        Me.Cbx_LCR_sweep_scale.Enabled = True

                    Case Else
                        Me.Cbx_LCR_sweep_scale.SelectedIndex = 1
                        Me.Cbx_LCR_sweep_scale.Enabled = False

                End Select

        End Select

    End Sub

    Private Sub Btn_LCR_sweep_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Btn_LCR_sweep_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order: start, stop, point count, then range. Each failure shows one message
    ''' and returns, leaving the dialog open and the sweep list untouched.
    ''' </summary>
    Private Sub Btn_LCR_sweep_OK_Click(sender As System.Object, e As System.EventArgs) Handles Btn_LCR_sweep_OK.Click
        Dim start_val As Double     ' スイープスタートポイント（数値のみ）
        Dim stop_val As Double      ' スイープストップポイント（数値のみ）
        Dim point As Integer        ' スイープポイント数
        Dim isConv As Boolean       ' 数値変換の可否

        ' スイープスタートポイント取得＆チェック
        start_val = StringToDouble(Me.Tbx_LCR_sweep_start.Text, isConv)
        ' isConv is reused for both conversions, so it must be tested straight after each
        ' StringToDouble call.
        If Not (isConv) Then
            ' start値がdoubleに変換できない場合エラー
            MessageBox.Show(My.Resources.ErrStartvalue, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' スイープストップポイント取得＆チェック
        stop_val = StringToDouble(Me.Tbx_LCR_sweep_stop.Text, isConv)
        If Not (isConv) Then
            ' stop値がdoubleに変換できない場合エラー
            MessageBox.Show(My.Resources.ErrStopvalue, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' スイープポイント数取得
        Try
            ' CInt rounds a fractional value and throws when the value is out of Integer range;
            ' the Catch turns that into a count error.
            point = CInt(Me.Nbx_LCR_sweep_num.Value)
        Catch ex As Exception
            ' point値がintに変換できない場合エラー
            MessageBox.Show(My.Resources.ErrCountvalue, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' 設定値（始点・終点スイープ値）チェック
        If ValueCheck_StartStop(start_val) AndAlso _
            ValueCheck_StartStop(stop_val) Then
            ' スイープポイントリストをクリア
            Call Form_LCR_Sweep.Tbx_LCR_sweeppoint_list.Clear()
            ' スイープポイント数から設定値リスト作成
            If (point = 1) Then
                ' With one point only the start value is listed, and this branch also avoids the
                ' division by point - 1, which would be zero.
                Form_LCR_Sweep.Tbx_LCR_sweeppoint_list.Text = SetValueStep(start_val)
            Else
                Dim _text As String
                Dim message As String = ""
                Dim i As Integer

                Dim startLog As Double
                Dim stopLog As Double
                Dim stepPoint As Double
                Dim stepLog As Double

                Dim len As Double
                Dim step_len As Double
                ' The values are used here in the units they were typed in, because the unit
                ' conversions in ValueCheck_StartStop act on a ByVal copy.
                Select Case Me.Cbx_LCR_sweep_scale.SelectedIndex
                    Case 0
                        ' logスイープモード

                        startLog = Math.Log(start_val)
                        stopLog = Math.Log(stop_val)
                        ' Both branches give the same value, (stopLog - startLog) / (point - 1),
                        ' which is negative for a downward sweep, so point i lands at startLog + i
                        ' * step and the last point reaches stopLog.
                        If (start_val < stop_val) Then
                            stepPoint = (stopLog - startLog) / (point - 1)
                        Else
                            stepPoint = -((startLog - stopLog) / (point - 1))
                        End If
                        ' Example: start 1, stop 100 and 3 points give logs 0 and 4.6052 and a
                        ' step of 2.3026, so the points are the exp of 0, 2.3026 and 4.6052, that
                        ' is 1, 10 and 100 before formatting.
                        For i = 0 To point - 1 Step 1
                            ' 列挙対象取得（行指定）
                            stepLog = startLog + stepPoint * i
                            ' Each point is rounded and formatted for the model and mode before it
                            ' is joined. A vbCrLf goes only between entries, so the list has no
                            ' trailing blank line.
                            _text = SetValueStep(Math.Exp(stepLog))

                            ' 列挙（改行チェック）
                            If (i > 0) Then
                                message += vbCrLf
                            End If
                            message += _text
                        Next

                    Case 1
                        ' linerスイープモード

                        If (start_val < stop_val) Then
                            ' As in log mode, both branches give (stop_val - start_val) / (point -
                            ' 1) with its sign, so a downward sweep steps by a negative amount.
                            len = stop_val - start_val
                            step_len = len / (point - 1)
                        Else
                            len = start_val - stop_val
                            step_len = -(len / (point - 1))
                        End If
                        ' Example: start 1, stop 2 and 5 points give a step of 0.25, so the points
                        ' are 1, 1.25, 1.5, 1.75 and 2.
                        For i = 0 To point - 1 Step 1
                            ' 列挙対象取得（行指定）
                            _text = SetValueStep(start_val + step_len * i)

                            ' 列挙（改行チェック）
                            If (i > 0) Then
                                message += vbCrLf
                            End If
                            message += _text
                        Next

                End Select
                ' textboxに反映
                Form_LCR_Sweep.Tbx_LCR_sweeppoint_list.Text = message
            End If

            ' ポイントダイアログを閉じる
            Me.Close()
        End If
    End Sub

    ' スイープ開始・終了ポイントチェック
    Private Function ValueCheck_StartStop(val As Double) As Boolean
        ' The result starts False, so a sweep mode outside 0 to 3 returns False with no message,
        ' and the OK handler then leaves the dialog open.
        Dim _bol As Boolean = False
        ' For models 0 to 4 the value is rescaled before the check: frequency is multiplied by
        ' 10^6, and mode 2 and mode 3 levels are divided by 1000. Other models check the value as
        ' entered.
        Select Case Variable.Model
            Case 0 To 4

                Select Case Form_LCR_Sweep.Get_LCR_Sweepmode()
                    Case 0   ' freq
                        ' Example: an entry of 1.5 is checked as 1,500,000 by CheckFreq. The
                        ' caller's value stays 1.5 because val is passed ByVal.
                        val = val * (10 ^ 6)    ' [MHz]

                        ' Freqレンジチェック
                        If Not (CheckFreq(val, Variable.Model)) Then
                            ' Freq設定値エラー
                            MessageBox.Show(My.Resources.ErrFreq, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        Else
                            _bol = True

                        End If

                    ' The second CheckLevVal argument follows the mode in both model groups: 0 for
                    ' mode 1, 1 for mode 2 and 2 for mode 3. Only the error messages differ
                    ' between the groups.
                    Case 1   ' P [dBm]

                        ' P レンジチェック
                        If Not (CheckLevVal(val, 0, Variable.Model)) Then
                            ' Prange設定値エラー
                            MessageBox.Show(My.Resources.ErrP, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        Else
                            _bol = True

                        End If

                    Case 2   ' V [mV]
                        ' Example: an entry of 500 is checked as 0.5.
                        val = val / 1000        ' [mV]→[V]変換

                        ' V レンジチェック
                        If Not (CheckLevVal(val, 1, Variable.Model)) Then
                            ' Vrange設定値エラー
                            MessageBox.Show(My.Resources.ErrV, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        Else
                            _bol = True

                        End If

                    Case 3  ' I [mA]
                        val = val / 1000        ' [mA]→[A]変換

                        ' I レンジチェック
                        If Not (CheckLevVal(val, 2, Variable.Model)) Then
                            ' Irange設定値エラー
                            MessageBox.Show(My.Resources.ErrI, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        Else
                            _bol = True

                        End If
                End Select

            ' For the other models, modes 1 to 3 report the ErrV, ErrCV and ErrCC messages instead
            ' of ErrP, ErrV and ErrI.
            Case Else
                Select Case Form_LCR_Sweep.Get_LCR_Sweepmode()
                    Case 0
                        ' Freqレンジチェック
                        If Not (CheckFreq(val, Variable.Model)) Then
                            ' Freq設定値エラー
                            MessageBox.Show(My.Resources.ErrFreq, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            _bol = True
                        End If

                    Case 1

                        ' Vrangeレンジチェック
                        If Not (CheckLevVal(val, 0, Variable.Model)) Then
                            ' Vrange設定値エラー
                            MessageBox.Show(My.Resources.ErrV, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            _bol = True
                        End If

                    Case 2
                        ' CVレンジチェック
                        If Not (CheckLevVal(val, 1, Variable.Model)) Then
                            ' CV設定値エラー
                            MessageBox.Show(My.Resources.ErrCV, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            _bol = True
                        End If

                    Case 3
                        ' CCレンジチェック
                        If Not (CheckLevVal(val, 2, Variable.Model)) Then
                            ' CC設定値エラー
                            MessageBox.Show(My.Resources.ErrCC, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            _bol = True
                        End If

                End Select
        End Select
        ' The OK handler joins the start and stop checks with AndAlso, so when start fails the
        ' stop value is not checked and only one message appears.
        Return _bol
    End Function

    ' 各レンジの小数点位置を丸めた文字列を取得
    Private Function SetValueStep(val As Double) As String
        ' The string stays empty for a sweep mode outside 0 to 3, which puts a blank line into the
        ' list.
        Dim sval As String = ""
        Select Case Variable.Model
            Case 0 To 4

                Select Case Form_LCR_Sweep.Get_LCR_Sweepmode()
                    Case 0
                        sval = SetValueStepFreq(val)
                    Case 1
                        ' Each level is rounded AwayFromZero and then passed to ValueToString with
                        ' a fixed format. Example: in mode 1, 12.345 rounds to 12.35 and is passed
                        ' with format F1.
                        val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                        sval = ValueToString(val, "F1")
                    Case 2
                        val = Math.Round(val, 1, MidpointRounding.AwayFromZero)
                        sval = ValueToString(val, "F0")
                    Case 3
                        val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                        sval = ValueToString(val, "F2")
                End Select

            Case Else
                Select Case Form_LCR_Sweep.Get_LCR_Sweepmode()
                    Case 0
                        sval = SetValueStepFreq(val)
                    Case 1
                        ' For the other models, levels are rounded to three decimals, or five in
                        ' mode 3. Example: 0.12345 in mode 1 rounds to 0.123.
                        val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                        sval = ValueToString(val, "0.000")
                    Case 2
                        val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                        sval = ValueToString(val, "0.000")
                    Case 3
                        val = Math.Round(val, 5, MidpointRounding.AwayFromZero)
                        sval = ValueToString(val, "0.00000")
                End Select
        End Select
        Return sval
    End Function

    ' 周波数を各レンジのステップに丸めた文字列を取得
    Private Function SetValueStepFreq(val As Double) As String
        ' The string stays empty when the value reaches the top threshold of a branch with no
        ' final Else: 10,000,000 for model 5 and 1,000,000 for the Case Else models. Such a point
        ' becomes a blank line.
        Dim sval As String = ""

        ' 各レンジ範囲に応じてステップ変更
        Select Case Variable.Model
            ' The thresholds compare the value as SetValueStep passes it, which is the value as
            ' entered, not the Hz value that ValueCheck_StartStop checks for models 0 to 4.
            Case 5

                ' 4 digits
                If (val < 1000) Then
                    val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "0.00")

                    ' 4 digits
                ElseIf (val < 10000) Then
                    ' Dividing by 1000, rounding and multiplying back sets the step by magnitude.
                    ' Four decimals in thousands is a 0.1 step, so 1234.56 becomes 1234.6.
                    val = val / 1000
                    val = Math.Round(val, 4, MidpointRounding.AwayFromZero)
                    val = val * 1000
                    sval = ValueToString(val, "0.0")

                    ' 6 digits
                ElseIf (val < 100000) Then
                    val = val / 1000
                    val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                    val = val * 1000
                    sval = ValueToString(val, "0")

                    ' 7 digits
                ElseIf (val < 1000000) Then
                    ' Two decimals in thousands is a step of 10: 123456 becomes 123.456, then
                    ' 123.46, then 123460.
                    val = val / 1000
                    val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                    val = val * 1000
                    sval = ValueToString(val, "0")

                    ' 8 digits ↓
                ElseIf (val < 10000000) Then
                    ' Four decimals in millions is a step of 100, so 1234567 becomes 1234600.
                    val = val / 1000000
                    val = Math.Round(val, 4, MidpointRounding.AwayFromZero)
                    val = val * 1000000
                    sval = ValueToString(val, "0")

                End If

            ' Model 9 rounds directly by a count of decimals below 100000, and to steps of 10 or
            ' 100 above that.
            Case 9

                If (val < 1000) Then
                    val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F2")

                ElseIf (val < 10000) Then
                    val = Math.Round(val, 1, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F1")

                ElseIf (val < 100000) Then
                    val = Math.Round(val, 0, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F0")

                ElseIf (val < 1000000) Then
                    ' 10 Hzステップ
                    ' ex)900.12345 kHz→900.120 kHz
                    val = val / 10
                    ' Example: 123456.7 / 10 gives 12345.67, which rounds to 12346 and becomes
                    ' 123460.
                    val = Math.Round(val, 0, MidpointRounding.AwayFromZero)
                    val = val * 10
                    sval = ValueToString(val, "F0")

                Else
                    ' 100 Hzステップ
                    val = val / 100
                    ' Example: 1234567 becomes 12345.67, then 12346, then 1234600. This branch has
                    ' no upper bound.
                    val = Math.Round(val, 0, MidpointRounding.AwayFromZero)
                    val = val * 100
                    sval = ValueToString(val, "F0")

                End If

            ' Models 0 and 1 keep more decimals for smaller values: 4 below 10, 3 below 100 and 2
            ' from 100 upward. Model 1 also keeps 5 below 1.
            Case 0

                If (val < 10) Then
                    val = Math.Round(val, 4, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F4")

                ElseIf (val < 100) Then
                    val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F3")

                Else
                    val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F2")

                End If

            Case 1

                If (val < 1) Then
                    val = Math.Round(val, 5, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F5")

                ElseIf (val < 10) Then
                    val = Math.Round(val, 4, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F4")

                ElseIf (val < 100) Then
                    val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F3")

                Else
                    val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "F2")

                End If

            ' Models 2 to 4 use a single 0.1 step at every magnitude.
            Case 2, 3, 4
                val = Math.Round(val, 1, MidpointRounding.AwayFromZero)
                sval = ValueToString(val, "F1")

            ' This branch matches model 5 from 100 upward but keeps three decimals below 100 and
            ' has no branch from 1,000,000 upward.
            Case Else

                If (val < 100) Then
                    val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "0.000")

                ElseIf (val < 1000) Then
                    val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                    sval = ValueToString(val, "0.00")

                ElseIf (val < 10000) Then
                    val = val / 1000
                    val = Math.Round(val, 4, MidpointRounding.AwayFromZero)
                    val = val * 1000
                    sval = ValueToString(val, "0.0")

                ElseIf (val < 100000) Then
                    val = val / 1000
                    val = Math.Round(val, 3, MidpointRounding.AwayFromZero)
                    val = val * 1000
                    sval = ValueToString(val, "0")

                ElseIf (val < 1000000) Then
                    val = val / 1000
                    val = Math.Round(val, 2, MidpointRounding.AwayFromZero)
                    val = val * 1000
                    sval = ValueToString(val, "0")

                End If
        End Select
        Return sval
    End Function

End Class
