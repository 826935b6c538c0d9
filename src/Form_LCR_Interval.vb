''' <summary>
''' Takes repeated readings from an instrument and writes each one as a row to a CSV or Excel
''' output, either back to back or at a fixed interval in seconds. The start click opens the output
''' stream. SaveData then writes the optional settings and the header, and either loops over TrgMeas
''' directly or starts a 50 ms timer whose Tick calls TrgMeas each time the stopwatch passes the
''' next multiple of the interval. Both paths share MeasureTimes, ProgressPosition, MeasureFlag and
''' FlagWriteReadError. Clearing MeasureFlag from the stop button ends the run, which then closes
''' the stream, re-enables the controls and shows a message.
''' </summary>
Public Class Form_LCR_Interval
    ''' <summary>
    ''' 計測実行フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private MeasureFlag As Boolean
    ''' <summary>
    ''' エクセルで扱える最大行数、制限なし=0
    ''' </summary>
    ''' <remarks></remarks>
    Private MaxLineNumber As Decimal
    ''' <summary>
    ''' 計測回数
    ''' </summary>
    ''' <remarks></remarks>
    Private MeasureCount As Integer
    ''' <summary>
    ''' ProgressBarの値
    ''' </summary>
    ''' <remarks></remarks>
    Private ProgressPosition As Integer
    ''' <summary>
    ''' ループの数
    ''' </summary>
    ''' <remarks></remarks>
    Private MeasureTimes As Decimal
    ''' <summary>
    ''' 書込み、読込みエラーの際にTrue
    ''' </summary>
    ''' <remarks></remarks>
    Private FlagWriteReadError As Boolean
    ''' <summary>
    ''' 計測周期
    ''' </summary>
    ''' <remarks></remarks>
    Private TimeMeasureInterval As Long
    ''' <summary>
    ''' 計測時間確認用時間計測
    ''' </summary>
    ''' <remarks></remarks>
    Private WatchMeasureInterval As New Stopwatch
    ''' <summary>
    ''' 取得するための数
    ''' </summary>
    ''' <remarks></remarks>
    Private CountMeasureInterval As Long
    ''' <summary>
    ''' コマンドのシーケンシャルでタイマによる割り込みが実行されては困るための排他変数
    ''' 0:割り込み可能 1:割り込み禁止
    ''' </summary>
    ''' <remarks></remarks>
    Private LockCounter As Integer
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_LCR_Interval_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Load
        'モデルによりアイコン変更
        Select Case IsModel35XX
            Case True
                Icon = My.Resources.LCR
            Case False
                Icon = My.Resources.ANA
        End Select
        '初期化
        InitPara()
        'ラベル初期化
        UpdateLabel()
    End Sub
    ''' <summary>
    ''' 出力の種類の変更時の設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Rbtn_LCR_output_CheckedChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles Rbtn_LCR_csv.CheckedChanged, Rbtn_LCR_excel.CheckedChanged, _
        Rbtn_LCR_excelnew.CheckedChanged
        'FocusがあるときだけUpdate
        If CanFocus = True Then
            ' Select Case True takes the first checked button. Excel outputs limit the count to
            ' the worksheet row limit of 1048576, and CSV uses 0 to mean no limit. If no button is
            ' checked, the limits stay as they are. While the form cannot take focus, for example
            ' before it is shown, Load sets the limits instead.
            Select Case True
                Case Rbtn_LCR_excelnew.Checked, Rbtn_LCR_excel.Checked
                    MaxLineNumber = 1048576D
                Case Rbtn_LCR_csv.Checked
                    MaxLineNumber = 0D
                Case Else
                    Exit Sub
            End Select
            UpdateLabel()
        End If
    End Sub
    ''' <summary>
    ''' 計測開始ボタンを押した際の挙動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_LCR_measstart_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Btn_LCR_measstart.Click
        '出力ストリームの初期化フラグ
        Dim OutputStreamInitFlag As Boolean = False
        'ケース別分けのみ
        If Nbx_LCR_meascount.Value <> 0D Then
            'ボタン無効化
            BtnDisable()
            '値の初期化
            Lbl_LCR_meascounts.Text = "0"
            ' A count of zero makes the whole click do nothing, so a run always starts with a
            ' count of at least 1.
            Pgb_LCR_meas.Value = 0
            '計測実行フラグ初期化
            MeasureFlag = False
            'リストの選択項目によって一度ファイルを開く
            '出力ストリームの初期化
            Select Case True
                ' If no case matches or OpenStream fails, OutputStreamInitFlag stays False and the
                ' controls are re-enabled without measuring.
                Case Rbtn_LCR_excelnew.Checked
                    OutputStreamInitFlag = OpenStream(OutputData._SAVEFILETYPE.EXCEL_new)
                Case Rbtn_LCR_excel.Checked
                    OutputStreamInitFlag = OpenStream(OutputData._SAVEFILETYPE.EXCEL)
                Case Rbtn_LCR_csv.Checked
                    OutputStreamInitFlag = OpenStream(OutputData._SAVEFILETYPE.CSV)
            End Select
            'エラーがないときだけ計測開始
            If OutputStreamInitFlag = True Then
                If Rbtn_LCR_excelnew.Checked = True _
                    Or Rbtn_LCR_excel.Checked = True Then
                    ' Opening an Excel output can move focus away, so the form is brought back in
                    ' front, where its stop button can be reached.
                    BringToFront()
                    Activate()
                End If
                'データ取得処理
                SaveData()
            Else
                'ボタン有効化
                BtnEnable()
            End If
        End If
    End Sub
    ''' <summary>
    ''' 計測中止ボタンの挙動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_LCR_measstop_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Btn_LCR_measstop.Click
        ' In timer mode the timer is stopped and the flag cleared first. Tick is then called by
        ' hand: it skips the measuring branch and goes straight to TrgExitLoop for the cleanup.
        If Nbx_LCR_time.Value <> 0D Then
            'タイマーを止める
            Timer_Trigger.Stop()
            WatchMeasureInterval.Stop()
            MeasureFlag = False
            'トリガー処理呼び出し
            Timer_Trigger_Tick(sender, e)
        Else
            ' In loop mode the running Do loop sees the cleared flag once TrgMeas's DoEvents
            ' returns.
            MeasureFlag = False
        End If
    End Sub
    ''' <summary>
    ''' 計測中止ボタンの挙動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_LCR_meascancel_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Btn_LCR_meascancel.Click
        ' During a run this button is disabled by BtnDisable, so the form can only be closed while
        ' idle.
        Close()
    End Sub
    ''' <summary>
    ''' タイマーイベントでのトリガー動作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer_Trigger_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Trigger.Tick
        Dim flag As Integer
        '回数を超えているまたはフラグがfalseであればCancel及び結果出力する
        '計測間隔が到達していれば実行それ以外は何もしない
        If MeasureTimes <= Nbx_LCR_meascount.Value And MeasureFlag = True Then
            ' Deadlines are fixed multiples of the interval from the start. For example, with 2 s
            ' (2000 ms) samples are due at 2000, 4000, 6000 ms elapsed. A late tick does not shift
            ' later deadlines, and missed ones are taken one per 50 ms tick until it catches up.
            If WatchMeasureInterval.ElapsedMilliseconds >= CountMeasureInterval * TimeMeasureInterval Then
                CountMeasureInterval += 1
                'データ取得ルーチン
                flag = TrgMeas(True)
                ' A write failure (1) counts as an abort. A send/receive failure (2) falls through
                ' to TrgExitLoop and ends the run without a message. A busy lock (3) returns, and
                ' because CountMeasureInterval has already advanced, that interval's sample is not
                ' retried.
                Select Case flag
                    '書込み読込みコマンドエラー
                    Case 1
                        MeasureFlag = False
                        GoTo TrgExitLoop
                        '読込みエラー
                    Case 2
                        FlagWriteReadError = True
                        '処理中断
                    Case 3
                        Exit Sub
                    Case Else
                        'ProgressBar, label
                        Pgb_LCR_meas.Value = ProgressPosition
                        Lbl_LCR_meascounts.Text = ValueToString(MeasureTimes, "F0")
                        'ポジション、計測数がProgressBarMaxと同値の場合ProgressBarMaxは次のステップに行く。
                        'ポジションの処理
                        If MeasureTimes <> Nbx_LCR_meascount.Value AndAlso _
                            CountMeasureInterval <> Long.MaxValue Then
                            ' Both counters are capped so they never overflow during long
                            ' unlimited runs.
                            If ProgressPosition < Integer.MaxValue Then
                                ProgressPosition += 1
                            End If
                            'ループ処理の数が最大値でなければ+1、最大値ならそのまま
                            If MeasureTimes < Decimal.MaxValue Then
                                MeasureTimes += 1D
                            End If
                            ' Returning here leaves the timer running for the next deadline.
                            Exit Sub
                        Else
                            ' Reached after the last requested sample, or when the deadline
                            ' counter hits Long.MaxValue.
                            GoTo TrgExitLoop
                        End If
                End Select
            Else
                Exit Sub
            End If
        End If
' Also reached when the outer check fails, for example after the stop button cleared MeasureFlag.
TrgExitLoop:
        ' The stop button has already stopped the timer, so it is stopped here only when it is
        ' still running.
        If Timer_Trigger.Enabled = True Then
            'タイマー停止
            Timer_Trigger.Stop()
            WatchMeasureInterval.Stop()
        End If
        'ファイルを閉じる
        CloseStream()
        'ボタン有効化
        BtnEnable()
        'メッセージ表示
        If MeasureFlag = False Then
            ' An abort gives a warning, and a normal finish gives the end message. A read/command
            ' error leaves MeasureFlag True with FlagWriteReadError set, so no message is shown.
            MsgBox( _
                My.Resources.AbortMeas, _
                MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, _
                My.Resources.AppName)
        Else
            If FlagWriteReadError = False Then
                MsgBox( _
                        My.Resources.EndMeas, _
                        MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, _
                        My.Resources.AppName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CSV is the default output, and its MaxLineNumber of 0 means no row limit.
    ''' </summary>
    Private Sub InitPara()
        MaxLineNumber = 0D
        Rbtn_LCR_csv.Checked = True
        Lbl_LCR_meascounts.Text = "0"
        Pgb_LCR_meas.Value = 0
    End Sub
    ''' <summary>
    ''' MaxLineNumberの桁数によってコントロールの挙動を変える
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateLabel()
        '計測回数制御
        If MaxLineNumber <> 0D Then
            ' The current value is clamped before Maximum is lowered, so it stays within the new
            ' range.
            If Nbx_LCR_meascount.Value > MaxLineNumber Then
                Nbx_LCR_meascount.Value = MaxLineNumber
            End If
            Nbx_LCR_meascount.Minimum = 1D
            Nbx_LCR_meascount.Maximum = MaxLineNumber
        Else
            Nbx_LCR_meascount.Minimum = 0D
            Nbx_LCR_meascount.Maximum = Decimal.MaxValue
        End If
        '計測回数レンジ表示
        If MaxLineNumber <> 0D Then
            ' For example, Excel shows "(1" + RangeSymbol + "1048576)", while CSV shows the
            ' open-ended "(0" + RangeSymbol + ")".
            Lbl_LCR_meascount_range.Text = "(1" + My.Resources.RangeSymbol + _
                ValueToString(MaxLineNumber, "F0") + ")"
        Else
            Lbl_LCR_meascount_range.Text = "(0" + My.Resources.RangeSymbol + ")"
        End If
    End Sub
    ''' <summary>
    ''' ボタン等を使用可にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnEnable()
        ' BtnEnable and BtnDisable are exact opposites. During a run only stop is enabled, so the
        ' output type and save settings cannot change mid-run.
        Gbx_LCR_save.Enabled = True
        Gbx_LCR_output.Enabled = True
        Btn_LCR_measstart.Enabled = True
        Btn_LCR_measstop.Enabled = False
        Btn_LCR_meascancel.Enabled = True
    End Sub
    ''' <summary>
    ''' ボタン等を使用不可にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnDisable()
        Gbx_LCR_save.Enabled = False
        Gbx_LCR_output.Enabled = False
        Btn_LCR_measstart.Enabled = False
        Btn_LCR_measstop.Enabled = True
        Btn_LCR_meascancel.Enabled = False
    End Sub

    Private Sub SaveData()
        Dim flag As Integer
        '計測設定を書きこみ
        If Cbx_LCR_set.Checked = True Then
            ' The instrument settings are written before the header, so they sit at the top of the
            ' output.
            Form_LCR_Sweep.OutputInstrumentSettings()
        End If

        'データ書き込みルーチン
        OutputHeader()

        MeasureFlag = True
        FlagWriteReadError = False
        'MeasuteCountのcovert
        Try
            ' Convert.ToInt32 throws for counts beyond Int32, for example very large CSV counts.
            ' Those are clamped to Integer.MaxValue for the progress bar.
            MeasureCount = Convert.ToInt32(Nbx_LCR_meascount.Value)
        Catch ex As Exception
            MeasureCount = Integer.MaxValue
        End Try
        'ProgressBarMaxプロパティは0以下禁止で0に設定すると挙動がおかしい
        If Nbx_LCR_meascount.Value <> 0D Then
            Pgb_LCR_meas.Maximum = MeasureCount
        Else
            Pgb_LCR_meas.Maximum = Integer.MaxValue
        End If
        ' Both counters start at 1, so the first sample shows progress 1 and label "1".
        ProgressPosition = 1
        MeasureTimes = 1D
        If Nbx_LCR_time.Value <> 0D Then
            ' The lock is cleared so a value left from an earlier run cannot block every tick.
            LockCounter = 0
            CountMeasureInterval = 1
            '計測を制御するStopwatchｓが動作中なら作り直す
            WatchMeasureInterval.Reset()
            WatchMeasureInterval.Start()
            'タイマーイベントの設定
            TimeMeasureInterval = Convert.ToInt32(Nbx_LCR_time.Value) * 1000
            ' The timer only polls. With 50 ms ticks, a sample can start up to about 50 ms after
            ' its deadline.
            Timer_Trigger.Interval = 50
            Timer_Trigger.Start()
            ' Cleanup and the messages for timer mode happen in Tick, not here.
            Exit Sub
        Else
            ' The loop runs until MeasureTimes passes the count, or without end for a count of 0,
            ' until the flag clears or an error occurs.
            Do While MeasureTimes <= Nbx_LCR_meascount.Value OrElse Nbx_LCR_meascount.Value = 0D

                'データ取得ルーチン
                If MeasureFlag = True Then
                    flag = TrgMeas(False)
                    Select Case flag
                        '書込み読込みコマンドエラー
                        Case 1
                            MeasureFlag = False
                            Exit Do
                            '読込みエラー
                        Case 2
                            FlagWriteReadError = True
                            Exit Do
                            '処理中断
                        Case 3
                        ' With NeedLock False, TrgMeas never returns 3, so this case is only a
                        ' placeholder.
                        Case Else
                            'ProgressBar, label
                            Pgb_LCR_meas.Value = ProgressPosition
                            Lbl_LCR_meascounts.Text = ValueToString(MeasureTimes, "F0")
                            'ポジション、計測数がProgressBarMaxと同値の場合ProgressBarMaxは次のステップに行く。
                            'ポジションの処理
                            If ProgressPosition < Integer.MaxValue Then
                                ProgressPosition += 1
                            End If
                            'ループ処理の数が最大値でなければ+1、最大値ならそのまま
                            If MeasureTimes < Decimal.MaxValue Then
                                MeasureTimes += 1D
                            End If
                    End Select
                Else
                    ' The stop button cleared MeasureFlag during TrgMeas's DoEvents.
                    Exit Do
                End If
            Loop
        End If
        'ファイルを閉じる
        CloseStream()
        'ボタン有効化
        BtnEnable()
        'メッセージ表示
        If MeasureFlag = False Then
            MsgBox( _
                My.Resources.AbortMeas, _
                MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, _
                My.Resources.AppName)
        Else
            If FlagWriteReadError = False Then
                MsgBox( _
                        My.Resources.EndMeas, _
                        MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, _
                        My.Resources.AppName)
            End If
        End If
    End Sub
    ''' <summary>
    ''' データの取得を行う
    ''' </summary>
    ''' <returns> 1:書込みエラー 
    ''' 2:コマンドエラー 3:処理中断 </returns>
    ''' <remarks></remarks>
    Private Function TrgMeas(ByVal NeedLock As Boolean) As Integer
        Dim ret_str As String = ""
        Dim ret_val As String = ""
        Dim result As Integer = 0

        '強制割り込み禁止
        If NeedLock AndAlso Threading.Interlocked.CompareExchange(LockCounter, 1, 0) = 1 Then
            ' Returns before taking the lock, so the release at the end is not reached and the
            ' other call's lock is left in place.
            Return 3
        End If

        '計測日時データ成形
        ret_str = ValueToString( _
            DateTime.Now, "yyyy-MM-dd,HH:mm:ss,")
        'Triggerコマンド送信
        If Communication.Send("*TRG;") = False Then
            result = 2
        Else
            '計測データ受信
            If Communication.SendAndReceive(":MEAS?", ret_val, TimeoutForever, True) = False Then
                result = 2
            Else
                ret_str += ret_val
                'モニター値
                If Cbx_LCR_moni.Checked = True Then
                    If Communication.SendAndReceive(":MONI?", ret_val, TimeoutDefault, True) = False Then
                        result = 2
                    Else
                        ' ret_val is reused for the monitor reply, which follows the measurement
                        ' fields after a comma.
                        ret_str += "," + ret_val
                    End If
                End If
                '書込み
                If result <> 0 Then
                    ' The row is not written when the monitor query failed.
                ElseIf OutputStreamLine(ret_str) = False Then
                    ' Code 1 means the output write failed, and code 2 above means instrument
                    ' communication failed.
                    result = 1
                Else
                    ' DoEvents lets the stop click and progress updates be processed between
                    ' samples. In timer mode it can also deliver another Tick, which the lock
                    ' turns away.
                    Application.DoEvents()
                End If
            End If
        End If
        '強制割り込み許可
        If NeedLock Then
            ' Every path that took the lock reaches this release, because no return happens after
            ' the lock is taken.
            Threading.Interlocked.Exchange(LockCounter, 0)
        End If
        Return result
    End Function
    ''' <summary>
    ''' The header columns follow the row order TrgMeas writes: DATE and TIME, then status columns,
    ''' then the chosen parameters, then the monitor values.
    ''' </summary>
    Private Sub OutputHeader()
        Dim ret_str As String = ""
        '日時
        ret_str = "DATE,TIME"
        '計測モードラベルの追加
        Dim i As Integer
        ' Each adds its own status column or columns.
        Select Case IsACDC()
            Case AC_DC.AC
                ret_str += ",AC Status"
            Case AC_DC.DC
                ret_str += ",DC Status"
            Case AC_DC.ACDC
                ret_str += ",AC Status,DC Status"
        End Select
        '計測パラメーター
        Select Case Model
            ' Models 0 to 4 take labels from Paralabel_IM758X, model 9 from Paralabel_IM3536 and
            ' all others from Paralabel_All. Para entries equal to 0 are skipped.
            Case 0, 1, 2, 3, 4
                For i = 0 To Para.Length - 1
                    If Para(i) <> 0 Then
                        ret_str += "," + Paralabel_IM758X(Para(i))
                    End If
                Next
            Case 9
                For i = 0 To Para.Length - 1
                    If Para(i) <> 0 Then
                        ret_str += "," + Paralabel_IM3536(Para(i))
                    End If
                Next
            Case Else
                For i = 0 To Para.Length - 1
                    If Para(i) <> 0 Then
                        ret_str += "," + Paralabel_All(Para(i))
                    End If
                Next
        End Select
        'モニター
        If Cbx_LCR_moni.Checked = True Then
            Select Case Model
                ' Models 0 to 4 get two AC monitor columns, and other models get four, with DC
                ' voltage and current added.
                Case 0, 1, 2, 3, 4
                    ret_str += ",AC Vmoni,AC Imoni"
                Case Else
                    ret_str += ",AC Vmoni,AC Imoni,DC Vmoni,DC Imoni"
            End Select
        End If
        ' The header is written as the first output line, before any measurement rows.
        OutputStreamLine(ret_str)
    End Sub

End Class
