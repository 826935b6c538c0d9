''' <summary>
''' Runs a user-defined sweep on a connected instrument and writes the results to a CSV or Excel
''' stream through OpenStream, OutputStreamLine and CloseStream. Pressing Start validates the typed
''' points with Setpoint, opens the chosen output, and calls SaveData. SaveData can write a settings
''' block, then writes the column header and repeats TrgMeas. For each point, TrgMeas sets the
''' source value, sends *TRG; and :MEAS?, and writes one row. The Stop button clears flag_meascheck,
''' and the running loops check it after Application.DoEvents. Models 0 to 4 use a different set of
''' source options, units and output layout from all other models.
''' </summary>
Public Class Form_LCR_Sweep

    ''' <summary>
    ''' True only while a sweep is running. SaveData sets it, and Stop or a failed row write clears
    ''' it, which ends both loops.
    ''' </summary>
    Dim flag_meascheck As Boolean
    ''' <summary>
    ''' Sweep points exactly as typed. After Setpoint returns True, it holds only the non-empty
    ''' numeric lines.
    ''' </summary>
    Dim point() As String
    ''' <summary>
    ''' Row cap for the repeat count. 2^20 applies when either Excel output is selected, and 0 means
    ''' no cap.
    ''' </summary>
    Dim MaxLineNumber As Decimal
    ''' <summary>
    ''' Set when communication with the instrument fails during a run. Cancel then skips SyncLCRset,
    ''' and no end message is shown.
    ''' </summary>
    Dim FlagWriteReadError As Boolean

    Private Sub Form_LCR_Sweep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If IsModel35XX() Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If

        ' Stretches the point list so its bottom edge sits a quarter of the button's height above
        ' the sweep-point button.
        Tbx_LCR_sweeppoint_list.Height = Btn_LCR_sweeppoint.Top - Tbx_LCR_sweeppoint_list.Top - CInt(Btn_LCR_sweeppoint.Height / 4)

        'set parameter to interface
        InitPara()

        UpdateLabel()

    End Sub

    Private Sub InitPara()
        ' Starts with no row cap. A cap is only set once an output radio button raises
        ' Rbtn_LCR_output_CheckedChanged after the form can take focus.
        MaxLineNumber = CDec(0)

        Rbtn_LCR_P.Checked = True
        ' P is checked before Freq, so Freq is the one left selected when both share a group. Each
        ' assignment also raises the source handler, which clears the point list.
        Rbtn_LCR_Freq.Checked = True
        Select Case Model
            Case 0 To 4
                ' On models 0 to 4, V takes over the position of the hidden CV button. Frequency
                ' is shown in MHz and voltage in mV.
                Rbtn_LCR_V.Location = Rbtn_LCR_CV.Location
                ' The Replace calls are idempotent, because "(MHz)" does not contain "(Hz)".
                ' Running InitPara again therefore leaves the label correct.
                Rbtn_LCR_Freq.Text = Rbtn_LCR_Freq.Text.Replace("(Hz)", "(MHz)")
                Rbtn_LCR_V.Text = "V (mV)"
                Rbtn_LCR_CV.Visible = False
                Rbtn_LCR_CC.Visible = False
                Rbtn_LCR_P.Visible = True
                Rbtn_LCR_I.Visible = True
            Case Else
                Rbtn_LCR_Freq.Text = Rbtn_LCR_Freq.Text.Replace("(MHz)", "(Hz)")
                Rbtn_LCR_V.Text = "V (V)"
                Rbtn_LCR_CV.Visible = True
                Rbtn_LCR_CC.Visible = True
                Rbtn_LCR_P.Visible = False
                Rbtn_LCR_I.Visible = False
        End Select

        Lbl_LCR_meascounts.Text = "0"
        Pgb_LCR_meas.Value = 0

    End Sub

    ''' <summary>
    ''' Maps the checked source button to an index from 0 to 3, and the mapping depends on the
    ''' model. On models 0 to 4 the order is Freq, P, V, I. On other models it is Freq, V, CV, CC.
    ''' If no button is checked, the result is 0.
    ''' </summary>
    Function Get_LCR_Sweepmode() As Integer

        Dim t_mode As Integer

        Select Case Model
            Case 0 To 4
                If Rbtn_LCR_Freq.Checked Then t_mode = 0
                If Rbtn_LCR_P.Checked Then t_mode = 1
                If Rbtn_LCR_V.Checked Then t_mode = 2
                If Rbtn_LCR_I.Checked Then t_mode = 3
            Case Else
                If Rbtn_LCR_Freq.Checked Then t_mode = 0
                If Rbtn_LCR_V.Checked Then t_mode = 1
                If Rbtn_LCR_CV.Checked Then t_mode = 2
                If Rbtn_LCR_CC.Checked Then t_mode = 3
        End Select
        Return t_mode

    End Function

    Private Sub Btn_LCR_measstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_measstart.Click

        Dim flag As Boolean = False

        ' Locks every setting except Stop for the whole run. TrgMeas calls Application.DoEvents,
        ' so clicks on other controls could otherwise be handled mid-sweep.
        BtnDisable()

        Lbl_LCR_meascounts.Text = "0"

        ' Cleared first, so that if no stream is opened, nothing left over from an earlier run
        ' reads as an active measurement.
        flag_meascheck = False
        If Setpoint() Then
            If Rbtn_LCR_excelnew.Checked Then
                ' Nothing is written unless the stream opened.
                flag = OpenStream(OutputData._SAVEFILETYPE.EXCEL_new)
            ElseIf Rbtn_LCR_excel.Checked Then
                flag = OpenStream(OutputData._SAVEFILETYPE.EXCEL)
            ElseIf Rbtn_LCR_csv.Checked Then
                flag = OpenStream(OutputData._SAVEFILETYPE.CSV)
            End If

            If flag Then
                ' For either Excel target, the form is pulled back in front once the stream is
                ' open, so the Stop button stays in view.
                If Rbtn_LCR_excelnew.Checked Or Rbtn_LCR_excel.Checked Then
                    Me.BringToFront()
                    Me.Activate()
                End If
                SaveData()
                CloseStream()
            End If
        Else
            ' A warning is shown when the list is empty or any line fails to convert. No stream is
            ' opened in that case.
            MessageBox.Show(My.Resources.PointErr, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        BtnEnable()

    End Sub

    Private Sub Btn_LCR_meascancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_meascancel.Click

        ' After a communication error, the instrument is not synchronised before closing.
        If Not FlagWriteReadError Then SyncLCRset()
        Me.Close()

    End Sub

    Private Function Setpoint() As Boolean

        Dim FlagSet As Boolean = False
        Dim listString As String
        Dim pointList As ArrayList = New ArrayList
        Dim i As Integer
        Dim FlagConv As Boolean

        ' A trailing vbCrLf is added before splitting on vbCr, and the leftover vbLf on each piece
        ' is stripped. For example, "1\r\n2" becomes the pieces "1", "\n2", "\n" and "". After
        ' cleaning, these leave just "1" and "2".
        listString = Tbx_LCR_sweeppoint_list.Text & vbCrLf
        point = listString.Split(vbCr)

        'remove character
        For i = 0 To point.Count - 1
            point(i) = point(i).Replace(vbCr, "")
            point(i) = point(i).Replace(vbLf, "")

            ' Only empty lines are dropped; a line that does not convert to a number makes
            ' Setpoint return False. If nothing remains, Setpoint returns False.
            If point(i) <> "" Then
                ' The converted value is discarded here, because this call only checks the format.
                ' The text itself is kept and converted again in TrgMeas.
                StringToDouble(point(i), FlagConv)
                If Not FlagConv Then Return False
                pointList.Add(point(i))
            End If
        Next
        System.Array.Clear(point, 0, point.Length)
        ' The validated list replaces point. On an early False return, point is left half cleaned
        ' and must not be used.
        point = pointList.ToArray(GetType(System.String))
        If point.Count > 0 Then FlagSet = True

        Return FlagSet

    End Function

    ''' <summary>
    ''' The file receives the optional settings block, then the header, then one row per point for
    ''' each repetition. Failures from TrgMeas end the loop: code 1 is reported as an abort, and
    ''' code 2 ends silently with FlagWriteReadError set.
    ''' </summary>
    Private Sub SaveData()
        Dim NumRep As Integer = 0
        Dim FlagTrgMeas As Integer

        If Cbx_LCR_set.Checked Then OutputInstrumentSettings()

        OutputHeader()

        flag_meascheck = True
        FlagWriteReadError = False
        ' Each point advances the bar by one in TrgMeas. For example, 3 repetitions of 10 points
        ' give a maximum of 30.
        Pgb_LCR_meas.Maximum = CInt(Nbx_LCR_meascount.Value) * point.Count
        Pgb_LCR_meas.Value = 0

        For NumRep = 1 To CInt(Nbx_LCR_meascount.Value)
            If Not flag_meascheck Then Exit For
            FlagTrgMeas = TrgMeas()
            If FlagTrgMeas = 1 Then
                flag_meascheck = False
                Exit For
            ElseIf FlagTrgMeas = 2 Then
                FlagWriteReadError = True
                Exit For
            End If

            Lbl_LCR_meascounts.Text = ValueToString(NumRep, "D")

            ' The wait between repetitions is rounded away from zero to a whole number, so 2.5
            ' becomes 3. No wait follows the last repetition.
            If NumRep <> Nbx_LCR_meascount.Value Then TmrWaitSec(CInt(Math.Round(Nbx_LCR_time.Value, 0, MidpointRounding.AwayFromZero)))
        Next

        If Not flag_meascheck Then
            MsgBox(My.Resources.AbortMeas, CType(MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, MsgBoxStyle), My.Resources.AppName)
        Else
            If Not FlagWriteReadError Then MsgBox(My.Resources.EndMeas, CType(MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, MsgBoxStyle), My.Resources.AppName)
        End If

    End Sub

    ''' <summary>
    ''' Sweeps every point once and writes one CSV row per point. It returns 0 when all points
    ''' finish, 1 when Stop is pressed or a row cannot be written, and 2 when any instrument command
    ''' fails.
    ''' </summary>
    Private Function TrgMeas() As Integer

        Dim flag As Boolean
        Dim str As String = ""
        Dim strtemp As String = ""
        Dim i As Integer
        Dim ret As Integer = 0

        'set level
        Select Case Model
            Case 0 To 4
                If Rbtn_LCR_P.Checked Then
                    SetLevel(0)
                ElseIf Rbtn_LCR_V.Checked Then
                    SetLevel(1)
                ElseIf Rbtn_LCR_I.Checked Then
                    SetLevel(2)
                End If
            Case Else
                If Rbtn_LCR_V.Checked Then
                    SetLevel(0)
                ElseIf Rbtn_LCR_CV.Checked Then
                    SetLevel(1)
                ElseIf Rbtn_LCR_CC.Checked Then
                    SetLevel(2)
                End If
        End Select

        For i = 0 To point.Count - 1
            Select Case Model
                Case 0 To 4
                    If Rbtn_LCR_Freq.Checked Then
                        ' On models 0 to 4 the points are entered in MHz and sent in Hz, so "2.5"
                        ' is sent as 2,500,000.
                        If Not SetFreq(StringToDouble(point(i), flag) * 1000000) Then
                            ret = 2
                            Exit For
                        End If
                    ElseIf Rbtn_LCR_P.Checked Then
                        If Not SetLevelVal(StringToSingle(point(i), flag)) Then
                            ret = 2
                            Exit For
                        End If
                    ElseIf Rbtn_LCR_V.Checked Then
                        If Not SetLevelVal(StringToSingle(point(i), flag) / 1000) Then
                            ret = 2
                            Exit For
                        End If
                    ElseIf Rbtn_LCR_I.Checked Then
                        If Not SetLevelVal(StringToSingle(point(i), flag) / 1000) Then
                            ret = 2
                            Exit For
                        End If
                    End If
                Case Else
                    If Rbtn_LCR_Freq.Checked Then
                        If Not SetFreq(StringToDouble(point(i), flag)) Then
                            ret = 2
                            Exit For
                        End If
                    ElseIf Rbtn_LCR_V.Checked Then
                        If Not SetLevelVal(StringToSingle(point(i), flag)) Then
                            ret = 2
                            Exit For
                        End If
                    ElseIf Rbtn_LCR_CV.Checked Then
                        If Not SetLevelVal(StringToSingle(point(i), flag)) Then
                            ret = 2
                            Exit For
                        End If
                    ElseIf Rbtn_LCR_CC.Checked Then
                        If Not SetLevelVal(StringToSingle(point(i), flag)) Then
                            ret = 2
                            Exit For
                        End If
                    End If
            End Select

            ' Each row starts with the point text as the user typed it, not the converted value,
            ' followed by the raw :MEAS? reply.
            str = CStr(point(i)) & ","

            flag = Communication.Send("*TRG;")
            If Not flag Then
                ret = 2
                Exit For
            End If

            ' This timeout is far longer than the TimeoutDefault used for the other queries, so a
            ' slow measurement is not reported as a failure.
            flag = Communication.SendAndReceive(":MEAS?", strtemp, TimeoutForever, True)
            If Not flag Then
                ret = 2
                Exit For
            End If
            str = str & strtemp

            If Cbx_LCR_moni.Checked Then
                flag = Communication.SendAndReceive(":MONI?", strtemp, TimeoutDefault, True)

                If Not flag Then
                    ret = 2
                    Exit For
                End If

                ' When monitoring is on, the :MONI? reply is appended to the row, matching the
                ' monitor columns that OutputHeader adds.
                str = str & "," & strtemp
            End If

            ' The progress bar advances before the row is written, so a failed write still counts
            ' that point.
            Pgb_LCR_meas.Value += 1
            flag = OutputStreamLine(str)

            If Not flag Then
                ret = 1
                Exit For
            End If

            ' Lets a Stop click run before the next point. The click clears flag_meascheck, which
            ' is checked right after this call.
            Application.DoEvents()

            If Not flag_meascheck Then
                ret = 1
                Exit For
            End If

            ' The wait between points is rounded the same way as the wait between repetitions, and
            ' it is skipped after the last point.
            If i <> point.Count - 1 Then
                TmrWaitSec(CInt(Math.Round(Nbx_LCR_time_point.Value, 0, MidpointRounding.AwayFromZero)))
            End If
        Next

        Return ret

    End Function

    ''' <summary>
    ''' Writes the model block, the date block and the settings block, and follows each block with
    ''' an empty line.
    ''' </summary>
    Sub OutputInstrumentSettings()
        Dim tempStr As String = ""

        OutputModel()
        OutputStreamLine(tempStr)
        OutputDate()
        OutputStreamLine(tempStr)
        OutputSetting()
        OutputStreamLine(tempStr)

    End Sub

    Private Sub OutputModel()
        Dim tempStr As String = ""
        Dim str() As String

        ' The *IDN? reply is split on commas. Field 1 is written as the model, field 2 as the
        ' serial number, and field 3 as the version. If the query fails, nothing is written.
        If Communication.SendAndReceive("*IDN?", tempStr, TimeoutDefault, True) Then
            str = Split(tempStr, ",")
            OutputStreamLine("MODEL," & str(1))
            ' Model 5 gets no serial-number line.
            If Model <> 5 Then
                OutputStreamLine("Serial NO.," & str(2))
            End If
            OutputStreamLine("Ver," & str(3))
        End If
    End Sub

    Private Sub OutputDate()
        Dim str() As String = {"", ""}
        Dim tnow As Date

        ' One Date.Now reading supplies both the DATE and TIME lines, so the two always match.
        tnow = Date.Now
        str(0) = ValueToString(tnow, "yyyy-MM-dd")
        OutputStreamLine("DATE," & str(0))
        str(1) = ValueToString(tnow, "HH:mm:ss")
        OutputStreamLine("TIME," & str(1))

    End Sub

    Private Sub OutputSetting()
        Dim tempStr As String = ""
        Dim ret As Integer

        ' Both AC and DC get a blank line between the two blocks.
        ret = IsACDC()

        If ret = AC_DC.AC Or ret = AC_DC.ACDC Then OutputSettingAC()

        If ret = AC_DC.ACDC Then OutputStreamLine(tempStr)

        If ret = AC_DC.DC Or ret = AC_DC.ACDC Then OutputSettingDC()

    End Sub

    ''' <summary>
    ''' Writes the AC settings as "name,value,unit" lines from the shared setting variables. Which
    ''' lines are written, and their formats, depend on Model.
    ''' </summary>
    Private Sub OutputSettingAC()
        Dim tempStr As String = ""
        Dim TempfreqMHz As Double
        Dim templevel As Single

        tempStr = "AC SETTINGS"
        OutputStreamLine(tempStr)

        Select Case Model
            Case 5, 9
                tempStr = "FREQ," & ValueToString(freq, "F2") & ",Hz"
            Case 6, 7, 8, 10
                tempStr = "FREQ," & ValueToString(freq, "F3") & ",Hz"
            Case 0
                ' Models 0 to 4 report frequency in MHz with a model-specific number of decimals.
                ' For example, freq 1000000 on Model 0 gives "1.0000,MHz".
                TempfreqMHz = freq / 1000000
                tempStr = "FREQ," & ValueToString(TempfreqMHz, "F4") & ",MHz"
            Case 1
                TempfreqMHz = freq / 1000000
                tempStr = "FREQ," & ValueToString(TempfreqMHz, "F5") & ",MHz"
            Case 2, 3, 4
                TempfreqMHz = freq / 1000000
                tempStr = "FREQ," & ValueToString(TempfreqMHz, "F1") & ",MHz"
        End Select

        OutputStreamLine(tempStr)

        Select Case Model
            Case 0 To 4
                ' On models 0 to 4, voltage and current levels are stored in V and A and written
                ' in mV and mA. For example, level_v 0.5 is written as "500".
                tempStr = levelStr_IM758X(level) & ","
                Select Case level
                    Case 0
                        templevel = level_p
                        tempStr = tempStr & ValueToString(templevel, "F1") & "," & levelunitStr_IM758X(level)
                    Case 1
                        templevel = level_v * 1000
                        tempStr = tempStr & ValueToString(templevel, "F0") & "," & levelunitStr_IM758X(level)
                    Case 2
                        templevel = level_i * 1000
                        tempStr = tempStr & ValueToString(templevel, "F2") & "," & levelunitStr_IM758X(level)
                End Select
            Case Else
                tempStr = levelStr(level) & ","
                Select Case level
                    Case 0
                        ' "0.#####" writes up to five decimals and drops trailing zeros, so 0.25
                        ' is written as "0.25".
                        tempStr = tempStr & ValueToString(level_v, "0.#####") & "," & levelunitStr(level)
                    Case 1
                        tempStr = tempStr & ValueToString(level_cv, "0.#####") & "," & levelunitStr(level)
                    Case 2
                        tempStr = tempStr & ValueToString(level_cc, "0.#####") & "," & levelunitStr(level)
                End Select
        End Select

        OutputStreamLine(tempStr)

        Select Case Model
            ' Models 0 to 4 write no LIMIT or RANGE lines.
            Case 0 To 4
            Case Else
                tempStr = "LIMIT,"
                Select Case limit
                    Case 0
                        tempStr = tempStr & onoffStr(limit)
                    Case 1
                        ' Level kinds 0 and 1 report the current limit, and level kind 2 reports
                        ' the voltage limit.
                        Select Case level
                            Case 0
                                tempStr = tempStr & ValueToString(limit_i, "0.#####") & "," & limitunitStr(level)
                            Case 1
                                tempStr = tempStr & ValueToString(limit_i, "0.#####") & "," & limitunitStr(level)
                            Case 2
                                tempStr = tempStr & ValueToString(limit_v, "0.#####") & "," & limitunitStr(level)
                        End Select
                End Select
                OutputStreamLine(tempStr)
        End Select

        Select Case Model
            Case 0 To 4
            Case Else
                tempStr = "RANGE,"
                ' With range_auto 0, the fixed range is appended after the mode text. With 1, only
                ' the mode text is written.
                Select Case range_auto
                    Case 0
                        tempStr = tempStr & range_autoStr(range_auto) & "," & GetRangeStr(range)
                    Case 1
                        tempStr = tempStr & range_autoStr(range_auto)
                End Select
                OutputStreamLine(tempStr)
        End Select

        Select Case Model
            ' Models 0 to 4 and Model 6 write no LOW Z or DC BIAS line.
            Case 0 To 4, 6
            Case Else
                tempStr = "LOW Z,"
                tempStr = tempStr & onoffStr(lo0)
                OutputStreamLine(tempStr)
        End Select

        tempStr = "SPEED,"
        tempStr = tempStr & speedStr(speed)
        OutputStreamLine(tempStr)

        tempStr = "AVG,"
        ' An averaging count of 1 is written as OFF rather than as a number.
        If ave_num = 1 Then
            tempStr = tempStr & "OFF"
        Else
            tempStr = tempStr & ValueToString(ave_num, "D")
        End If
        OutputStreamLine(tempStr)

        tempStr = "DELAY,"
        tempStr = tempStr & ValueToString(trig_delay_time, "F5") & ",s"
        OutputStreamLine(tempStr)

        ' Model 5 has no TRIG SYNC line.
        If Model <> 5 Then
            tempStr = "TRIG SYNC,"
            Select Case trig_sync
                Case 0
                    tempStr = tempStr & onoffStr(trig_sync)
                Case 1
                    tempStr = tempStr & ValueToString(trig_sync_time, "F5") & ",s"
            End Select
            OutputStreamLine(tempStr)
        End If

        Select Case Model
            Case 0 To 4, 6
            Case Else
                tempStr = "DC BIAS,"
                Select Case dc_bias
                    Case 0
                        tempStr = tempStr & onoffStr(dc_bias)
                    Case 1
                        tempStr = tempStr & ValueToString(dc_bias_level, "0.#####") & ",V"
                End Select
                OutputStreamLine(tempStr)
        End Select

    End Sub

    ''' <summary>
    ''' Writes the DC settings block. Which lines appear depends on Model, and models 0 to 4 write
    ''' nothing.
    ''' </summary>
    Private Sub OutputSettingDC()
        Dim tempStr As String = ""

        If Model = 0 Or Model = 1 Or _
            Model = 2 Or Model = 3 Or Model = 4 Then Exit Sub

        tempStr = "DC SETTINGS"
        OutputStreamLine(tempStr)

        Select Case Model
            Case 5
                ' Only Model 5 writes its stored DC level. Model 9 always writes the fixed text
                ' "V,1,V", and the other models write "V,2,V".
                tempStr = levelStr(level_dc) & ","
                Select Case level_dc
                    Case 0
                        tempStr = tempStr & ValueToString(level_v_dc, "0.#####") & "," & levelunitStr(level_dc)
                    Case 1
                        tempStr = tempStr & ValueToString(level_cv_dc, "0.#####") & "," & levelunitStr(level_dc)
                    Case 2
                        tempStr = tempStr & ValueToString(level_cc_dc, "0.#####") & "," & levelunitStr(level_dc)
                End Select
            Case 9
                tempStr = "V,1" & ",V"
            Case Else
                tempStr = "V,2,V"
        End Select

        OutputStreamLine(tempStr)

        ' Only Model 5 writes a DC LIMIT line. Its current and voltage choice follows level_dc in
        ' the same way as in the AC block.
        If Model = 5 Then
            tempStr = "LIMIT,"
            Select Case limit_dc
                Case 0
                    tempStr = tempStr & onoffStr(limit_dc)
                Case 1
                    Select Case level_dc
                        Case 0
                            tempStr = tempStr & ValueToString(limit_i_dc, "0.#####") & "," & limitunitStr(level_dc)
                        Case 1
                            tempStr = tempStr & ValueToString(limit_i_dc, "0.#####") & "," & limitunitStr(level_dc)
                        Case 2
                            tempStr = tempStr & ValueToString(limit_v_dc, "0.#####") & "," & limitunitStr(level_dc)
                    End Select
            End Select
            OutputStreamLine(tempStr)
        End If

        tempStr = "RANGE,"
        Select Case range_auto_dc
            Case 0
                tempStr = tempStr & range_autoStr(range_auto_dc) & "," & GetRangeStr(range_dc)
            Case 1
                tempStr = tempStr & range_autoStr(range_auto_dc)
        End Select
        OutputStreamLine(tempStr)

        ' Every model except 6 writes LOW Z.
        If Model <> 6 Then
            tempStr = "LOW Z,"
            tempStr = tempStr & onoffStr(lo0_dc)
            OutputStreamLine(tempStr)
        End If

        tempStr = "SPEED,"
        tempStr = tempStr & speedStr(speed_dc)
        OutputStreamLine(tempStr)

        tempStr = "AVG,"
        If ave_num_dc = 1 Then
            tempStr = tempStr & "OFF"
        Else
            tempStr = tempStr & ValueToString(ave_num_dc, "D")
        End If
        OutputStreamLine(tempStr)

        ' DC ADJUST is written only for models 5 and 9, and DELAY only for Model 5.
        If Model = 5 Or Model = 9 Then
            tempStr = "DC ADJUST,"
            tempStr = tempStr & onoffStr(meas_offset_dc)
            OutputStreamLine(tempStr)
        End If

        If Model = 5 Then
            tempStr = "DELAY,"
            tempStr = tempStr & ValueToString(trig_delay_time_dc, "F5") & ",s"
            OutputStreamLine(tempStr)
        End If

        ' TEMP ADJ is written for every model that reaches this point except 5, 6 and 9.
        If Not Model = 5 And Not Model = 6 _
            And Not Model = 9 Then

            tempStr = "TEMP ADJ,"
            tempStr = tempStr & onoffStr(temp_dc)
            OutputStreamLine(tempStr)
        End If

        ' DC DELAY, ADJ DELAY and LINE FREQ are written for every model that reaches this point
        ' except Model 5.
        If Model <> 5 Then
            tempStr = "DC DELAY,"
            tempStr = tempStr & ValueToString(dc_delay_time_dc, "F5") & ",s"
            OutputStreamLine(tempStr)
        End If

        If Model <> 5 Then
            tempStr = "ADJ DELAY,"
            tempStr = tempStr & ValueToString(adj_delay_time_dc, "F5") & ",s"
            OutputStreamLine(tempStr)
        End If

        If Model <> 5 Then
            tempStr = "LINE FREQ,"
            tempStr = tempStr & LineFreqCmdStr(line_freq_dc) & ",Hz"
            OutputStreamLine(tempStr)
        End If

    End Sub

    ''' <summary>
    ''' Builds the single header row. It has the source column, then status columns chosen by
    ''' IsACDC, then one label for each non-zero entry in para, then the monitor columns. This order
    ''' must match the rows built in TrgMeas.
    ''' </summary>
    Private Sub OutputHeader()
        Dim tempHeadStr As String = ""
        Dim i As Integer
        Dim ret As Integer

        'source
        Select Case Model
            Case 0 To 4
                If Rbtn_LCR_Freq.Checked Then
                    tempHeadStr = My.Resources.Frequency & "(MHz)"
                ElseIf Rbtn_LCR_P.Checked Then
                    tempHeadStr = My.Resources.Power & "(dBm)"
                ElseIf Rbtn_LCR_V.Checked Then
                    tempHeadStr = My.Resources.Voltage & "(mV)"
                ElseIf Rbtn_LCR_I.Checked Then
                    tempHeadStr = My.Resources.Current & "(mA)"
                End If
            Case Else
                If Rbtn_LCR_Freq.Checked Then
                    tempHeadStr = My.Resources.Frequency & "(Hz)"
                ElseIf Rbtn_LCR_V.Checked Then
                    tempHeadStr = My.Resources.Voltage & "(V)"
                ElseIf Rbtn_LCR_CV.Checked Then
                    tempHeadStr = My.Resources.Voltage & "(V)"
                ElseIf Rbtn_LCR_CC.Checked Then
                    tempHeadStr = My.Resources.Current & "(A)"
                End If
        End Select

        'AC/DC status 
        ret = IsACDC()
        If ret = AC_DC.AC Then
            tempHeadStr = tempHeadStr & ","
            tempHeadStr = tempHeadStr & "AC Status"
        ElseIf ret = AC_DC.ACDC Then
            tempHeadStr = tempHeadStr & ","
            tempHeadStr = tempHeadStr & "AC Status"
            tempHeadStr = tempHeadStr & ","
            tempHeadStr = tempHeadStr & "DC Status"
        ElseIf ret = AC_DC.DC Then
            tempHeadStr = tempHeadStr & ","
            tempHeadStr = tempHeadStr & "DC Status"
        End If

        'parameter
        Select Case Model
            Case 9
                For i = 0 To para.Length - 1
                    ' Zero entries in para are skipped. Model 9, models 0 to 4 and all other
                    ' models each use their own label table.
                    If Not para(i) = 0 Then tempHeadStr = tempHeadStr & "," & paralabel_IM3536(para(i))
                Next
            Case 0 To 4
                For i = 0 To para.Length - 1
                    If Not para(i) = 0 Then tempHeadStr = tempHeadStr & "," & paralabel_IM758X(para(i))
                Next
            Case Else
                For i = 0 To para.Length - 1
                    If Not para(i) = 0 Then tempHeadStr = tempHeadStr & "," & paralabel_All(para(i))
                Next
        End Select

        'monitor
        If Cbx_LCR_moni.Checked Then
            Select Case Model
                Case 0 To 4
                    ' Models 0 to 4 add two monitor columns, and other models add four.
                    tempHeadStr = tempHeadStr & ",AC Vmoni,AC Imoni"
                Case Else
                    tempHeadStr = tempHeadStr & ",AC Vmoni,AC Imoni,DC Vmoni,DC Imoni"
            End Select
        End If

        OutputStreamLine(tempHeadStr)

    End Sub

    Private Sub Rbtn_LCR_SOURCE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtn_LCR_Freq.CheckedChanged, Rbtn_LCR_V.CheckedChanged, Rbtn_LCR_P.CheckedChanged, Rbtn_LCR_I.CheckedChanged, Rbtn_LCR_CV.CheckedChanged, Rbtn_LCR_CC.CheckedChanged

        ' Any source change clears the list, because the same numbers mean different units or
        ' quantities under another source.
        Tbx_LCR_sweeppoint_list.Clear()

    End Sub

    Private Sub Btn_LCR_measstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_measstop.Click

        ' Also calls TmrStop, which lets a running TmrWaitSec wait end early.
        flag_meascheck = False
        Call TmrStop()

    End Sub

    Private Sub Btn_LCR_sweeppoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_sweeppoint.Click
        Form_LCR_SweepPoint.ShowDialog()
        ' Disposing the default instance means the next click creates a fresh dialog.
        Form_LCR_SweepPoint.Dispose()

    End Sub

    Private Sub BtnEnable()
        Gbx_LCR_save.Enabled = True
        Gbx_LCR_source.Enabled = True
        Gbx_LCR_output.Enabled = True
        Gbx_LCR_sweeppoint.Enabled = True
        Btn_LCR_measstart.Enabled = True
        Btn_LCR_measstop.Enabled = False
        Btn_LCR_meascancel.Enabled = True

    End Sub

    Private Sub BtnDisable()
        Gbx_LCR_save.Enabled = False
        Gbx_LCR_source.Enabled = False
        Gbx_LCR_output.Enabled = False
        Gbx_LCR_sweeppoint.Enabled = False
        Btn_LCR_measstart.Enabled = False
        Btn_LCR_measstop.Enabled = True
        Btn_LCR_meascancel.Enabled = False

    End Sub

    Private Sub Rbtn_LCR_output_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtn_LCR_csv.CheckedChanged, Rbtn_LCR_excel.CheckedChanged, Rbtn_LCR_excelnew.CheckedChanged

        ' Checked-changed events raised while the form cannot take focus, such as during setup,
        ' are ignored.
        If Not Me.CanFocus Then Exit Sub

        If Rbtn_LCR_excelnew.Checked Or Rbtn_LCR_excel.Checked Then
            ' Either Excel output caps the repeat count at 2^20 (1,048,576). CSV has no cap. When
            ' no button is checked, as happens mid-switch between two radio buttons, the cap is
            ' left unchanged.
            MaxLineNumber = CDec(2 ^ 20)
        ElseIf Rbtn_LCR_csv.Checked Then
            MaxLineNumber = CDec(0)
        Else
            Exit Sub
        End If
        UpdateLabel()
    End Sub

    Private Sub UpdateLabel()
        If MaxLineNumber <> CDec(0) Then
            ' The current value is clamped before the maximum is lowered. With a cap of 1,048,576,
            ' a count of 2,000,000 drops to 1,048,576.
            If Nbx_LCR_meascount.Value > MaxLineNumber Then
                Nbx_LCR_meascount.Value = MaxLineNumber
            End If
            Nbx_LCR_meascount.Maximum = MaxLineNumber
        Else
            Nbx_LCR_meascount.Maximum = Decimal.MaxValue
        End If

        If MaxLineNumber <> CDec(0) Then
            ' With a cap, the label reads "(1", the range symbol, the cap and ")". Without a cap
            ' it shows only "(1" and the range symbol, leaving the range open-ended.
            Lbl_LCR_meascount_range.Text = "(1" + My.Resources.RangeSymbol + ValueToString(MaxLineNumber, "F0") + ")"
        Else
            Lbl_LCR_meascount_range.Text = "(1" + My.Resources.RangeSymbol + ")"
        End If

    End Sub

End Class
