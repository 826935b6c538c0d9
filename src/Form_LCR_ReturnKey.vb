''' <summary>
''' Lets the user open an output file (new Excel, Excel or CSV) and then record one instrument
''' reading per press of the measure button until stop closes the file. A successful start opens the
''' stream through OutputData, optionally writes instrument settings, writes a header row and sets
''' the trigger mode. Each measure click then appends one timestamped line built from the ":MEAS?"
''' reply and, optionally, the ":MONI?" reply. BtnEnable and BtnDisable switch between the idle and
''' running control states, so measuring is only possible between start and stop.
''' </summary>
Public Class Form_LCR_ReturnKey

    '  計測関連変数定義  
    Dim MaxLineNumber As Decimal

    '  イベント  
    '  -  -  -  フォームのロード  -  -  -  
    Private Sub Form_LCR_ReturnKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window icon depends only on the model family flag.
        If Variable_lib.IsModel35XX Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If
        InitPara()                  ' 計測データ表示関連変数初期化  

    End Sub

    '  -  -  -  変数初期化  -  -  -  
    Private Sub InitPara()

        MaxLineNumber = 0

        ' Making CSV the default raises the CheckedChanged handler, which changes MaxLineNumber
        ' only when CanFocus is true.
        Rbtn_LCR_csv.Checked = True

    End Sub

    '  -  -  -  測定開始ボタン押下  -  -  -  
    Private Sub Btn_LCR_measstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_measstart.Click

        Dim result As Boolean = False

        ' Setup controls are locked before the stream is opened, and BtnEnable restores them if
        ' opening fails.
        BtnDisable()

        If Me.Rbtn_LCR_excelnew.Checked Then
            ' If none is checked, result stays False and the buttons are re-enabled.
            result = OutputData.OpenStream(OutputData._SAVEFILETYPE.EXCEL_new)
        ElseIf Me.Rbtn_LCR_excel.Checked Then
            result = OutputData.OpenStream(OutputData._SAVEFILETYPE.EXCEL)
        ElseIf Me.Rbtn_LCR_csv.Checked Then
            result = OutputData.OpenStream(OutputData._SAVEFILETYPE.CSV)
        End If

        If result = True Then
            ' Excel output can take the foreground, so the form is raised again to take keyboard
            ' input.
            If Me.Rbtn_LCR_excelnew.Checked = True Or Me.Rbtn_LCR_excel.Checked = True Then    'Excel使用時はFormを前面に表示
                Me.BringToFront()
                Me.Activate()
            End If

            SaveData()
            ' With focus on the measure button, keyboard presses act on it for each reading.
            Me.Btn_LCR_meas.Focus()
        Else
            BtnEnable()
        End If

    End Sub

    '  -  -  -  測定キャンセルボタン押下  -  -  -  
    Private Sub Btn_LCR_meascancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_meascancel.Click

        Me.Close()                          'フォームを閉じる  

    End Sub

    '  -  -  -  測定終了ボタン押下  -  -  -  
    Private Sub Btn_LCR_measstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_measstop.Click

        OutputData.CloseStream()                    ' ファイルストリームのClose  
        ' Stop sets the trigger to 1 whatever SaveData chose, leaving the instrument in that mode
        ' after every session.
        Variable_lib.SetTrig(1)                     'トリガモードを外部に設定  

        MessageBox.Show(My.Resources.EndMeas, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        BtnEnable()

    End Sub

    '  -  -  -  測定ボタン押下  -  -  -  
    Private Sub Btn_LCR_meas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_meas.Click
        ' Detaching the handler while TrgMeas runs keeps a click raised during the measurement
        ' from starting a second one; it is re-attached afterwards.
        RemoveHandler Btn_LCR_meas.Click, AddressOf Btn_LCR_meas_Click

        TrgMeas()

        AddHandler Btn_LCR_meas.Click, AddressOf Btn_LCR_meas_Click
    End Sub


    '  関数  
    '  -  -  -  ファイル書込み  -  -  -  
    Private Sub SaveData()

        ' Settings are written before the header, so they come first in the file.
        If Cbx_LCR_set.Checked Then
            My.Forms.Form_LCR_Sweep.OutputInstrumentSettings()
        End If

        OutputHeader()
        ' 0 selects internal and 1 external trigger; if neither button is checked, the trigger
        ' mode is left unchanged.
        If LCR_Rbtn_int.Checked Then
            Variable_lib.SetTrig(0)
        ElseIf LCR_Rbtn_ext.Checked Then
            Variable_lib.SetTrig(1)
        End If

    End Sub

    '  -  -  -  トリガ計測開始  -  -  -  
    Private Function TrgMeas() As Boolean

        Dim result As Boolean
        Dim datastr As String = ""
        Dim reply As String = ""


        result = False

        ' 時間取得  
        datastr = Functions.ValueToString(DateTime.Now, "yyyy-MM-dd,HH:mm:ss,")

        '外部トリガの場合はここでトリガを送信
        If LCR_Rbtn_ext.Checked Then

            ' On a failed send the function returns False and no line is written.
            result = Variable.Communication.Send("*TRG;")
            If result = False Then
                Return result
            End If

        End If

        ' データメモリ参照  
        result = Variable.Communication.SendAndReceive(":MEAS?", reply, TimeoutForever, True)
        If result = False Then
            Return result
        End If

        ' データストリングの生成  
        datastr = datastr & reply


        ' 波形モニタ参照  
        If Cbx_LCR_moni.Checked = True Then
            ' 波形モニタデータ参照  
            result = Variable.Communication.SendAndReceive(":MONI?", reply, TimeoutDefault, True)
            If result = False Then
                Return result
            End If
            ' Monitor values follow the measurement values on the same line, separated by a comma.
            datastr = datastr & "," & reply
        End If

        ' Each call writes exactly one data line.
        result = OutputData.OutputStreamLine(datastr)
        Return result
    End Function


    '  -  -  -  測定ファイル書込み(HEADER)  -  -  -  
    Private Sub OutputHeader()

        Dim header As String
        Dim i As Integer

        ' Columns follow the data line: date, time, status by AC/DC mode, then one label per
        ' nonzero para entry in array order. For example, para = {1, 0, 3} adds labels for codes 1
        ' and 3 only.
        header = "DATE,TIME"

        Select Case Variable.IsACDC()
            Case Variable.AC_DC.AC
                header &= ",AC Status"
            Case Variable.AC_DC.ACDC
                header &= ",AC Status,DC Status"
            Case Variable.AC_DC.DC
                header &= ",DC Status"
        End Select

        Select Case Variable.Model
            ' Models 0 to 4 and model 9 use their own label tables, and other models use
            ' paralabel_All.
            Case 0 To 4
                For i = 0 To Variable.para.Length - 1
                    If Variable.para(i) <> 0 Then header = header & "," & Variable.paralabel_IM758X(Variable.para(i))
                Next
            Case 9
                For i = 0 To Variable.para.Length - 1
                    If Variable.para(i) <> 0 Then header = header & "," & Variable.paralabel_IM3536(Variable.para(i))
                Next
            Case Else
                For i = 0 To Variable.para.Length - 1
                    If Variable.para(i) <> 0 Then header = header & "," & Variable.paralabel_All(Variable.para(i))
                Next
        End Select

        If Cbx_LCR_moni.Checked Then

            Select Case Variable.Model
                ' Models 0 to 4 get two AC monitor columns, and other models get four.
                Case 0 To 4
                    header &= ",AC Vmoni,AC Imoni"
                Case Else
                    header &= ",AC Vmoni,AC Imoni,DC Vmoni,DC Imoni"
            End Select

        End If

        OutputData.OutputStreamLine(header)

    End Sub

    '  -  -  - GUI操作を有効/無効  -  -  -  

    Private Sub BtnEnable()

        ' Idle state: setup and start are usable, measure and stop are not.
        Gbx_LCR_save.Enabled = True
        Btn_LCR_measstart.Enabled = True
        Btn_LCR_measstop.Enabled = False
        Btn_LCR_meascancel.Enabled = True
        Btn_LCR_meas.Enabled = False
        Gbx_LCR_output.Enabled = True

    End Sub

    Private Sub BtnDisable()

        ' Running state: only measure and stop are usable.
        Gbx_LCR_save.Enabled = False
        Btn_LCR_measstart.Enabled = False
        Btn_LCR_measstop.Enabled = True
        Btn_LCR_meascancel.Enabled = False
        Btn_LCR_meas.Enabled = True
        Gbx_LCR_output.Enabled = False

    End Sub


    '  -  -  -  Output形式のチェックが変化した際に、最大行数をセット -  -  -  
    Private Sub Rbtn_LCR_output_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtn_LCR_excelnew.CheckedChanged, Rbtn_LCR_excel.CheckedChanged, Rbtn_LCR_csv.CheckedChanged

        ' Changes made while the form cannot take focus leave MaxLineNumber unchanged.
        If (Me.CanFocus = True) Then                            'フォームが操作可能なとき  
            If (Me.Rbtn_LCR_excelnew.Checked = True Or Me.Rbtn_LCR_excel.Checked = True) Then      'Excel出力の時
                ' Excel formats set 1048576 and CSV sets 0, described as unlimited.
                MaxLineNumber = 1048576
            ElseIf (Me.Rbtn_LCR_csv.Checked = True) Then            'CSV出力の時
                MaxLineNumber = 0                                   '無制限の値  
            End If
        End If

    End Sub
End Class
