' Keeps a local mirror of an instrument's settings in the fields of Variable, and moves those
' settings to and from the instrument as text commands through Communication. A typical Set method
' first checks Variable.Model and compares the new value with its mirror. It then sends the
' command, takes Variable.CheckCommandErr as the verdict and, on success, calls the matching Get
' method so the mirror is refreshed from the reply. Get methods decode replies through string
' tables or number converters and show a message box on error. Init methods write defaults without
' contacting the instrument, Sync methods call many getters in a dependent order, and a
' timer-driven wait loop pumps UI messages.
Partial Module Variable_lib
    'Timer declaration
    Public waittmr As System.Windows.Forms.Timer
    ''' <summary>
    ''' Set True when TmrWaitSec starts a wait and cleared by TmrStop. The wait loop polls it on
    ''' every pass and ends early once it reads False, so TmrStop can cut a wait short from any
    ''' event handler that runs during Application.DoEvents.
    ''' </summary>
    Public flag_tmrcont As Boolean
    ''' <summary>
    ''' Remaining 100 ms ticks of the current wait. TmrWaitSec loads Sec * 10, waittmr_Tick
    ''' subtracts one per tick, and the loop ends when the count reaches zero or below. For example
    ''' a 2 second wait starts at 20 and ends after about twenty ticks.
    ''' </summary>
    Public waitcount As Integer

    ''' <summary>
    ''' Set the initial parameter.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Reset() As Boolean
        ' Stays False when the user declines the dialog, so a caller can tell that no reset took
        ' place and that nothing was sent to the instrument.
        Dim rtnBool As Boolean = False
        Dim Ret As DialogResult

        'Display the confirm dialog.
        Ret = MessageBox.Show(My.Resources.Reset_Question, My.Resources.Reset_Reset, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' The default button is Button2, which in a YesNo box is No, so pressing Enter declines.
        ' Only an explicit Yes sends *RST, the IEEE 488.2 common reset command.
        If Ret = Windows.Forms.DialogResult.Yes Then
            '  Execute reset.
            rtnBool = Communication.Send("*RST")
            ' Success is judged by Variable.CheckCommandErr after the send. Only on success are
            ' the local mirrors re-initialized, so a rejected reset leaves every stored setting as
            ' it was before the call.
            If Variable.CheckCommandErr = True Then ' No error
                ' InitMode must run before InitPara, because InitPara branches on mode. Resetting
                ' mode to LCR first means the parameter defaults written next are always the LCR
                ' set for the current Model.
                InitMode()
                InitPara()
                ' Both setup initializers write fixed defaults into the mirrors without querying
                ' the instrument. Their range defaults come from GetInitRange, which reads
                ' Variable.Model, so Model must already be identified when Reset runs.
                InitBasicSetup()
                InitDcrSetup()
                ' InitSweep chooses the main sweep source for the current model and then fills
                ' that source's sweep points, so the sweep mirrors also return to their defaults.
                InitSweep()
                rtnBool = True
            Else 'Error occurs
                MessageBox.Show(My.Resources.Reset_NG, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else ' Not reset
        End If
        Return rtnBool
    End Function

    ''' <summary>
    ''' Execute trigger.
    ''' </summary>
    ''' <param name="no"></param>
    ''' <remarks></remarks>
    Public Sub ExecTrg(ByVal no As Integer)
        ' Only the transformer mode uses no. Every other mode value, including values outside the
        ' enumeration, sends the bare trigger and ignores the argument.
        Select Case mode
            Case Variable._MODE.TRANSFORMER
                ExecTrgTrans(no)
            Case Else
                ExecTrgLCR()
        End Select
    End Sub

    ''' <summary>
    ''' Execction trigger LCR/DCR/DCM mode
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecTrgLCR()
        ' Sends the IEEE 488.2 *TRG common command with no argument. The return value of Send is
        ' discarded and Variable.CheckCommandErr is not consulted, so a rejected trigger is not
        ' reported by this method.
        Communication.Send("*TRG")
    End Sub

    ''' <summary>
    ''' Execction trigger Transient mode
    ''' </summary>
    ''' <param name="no"></param>
    ''' <remarks></remarks>
    Public Sub ExecTrgTrans(ByVal no As Integer)
        ' The entry of trigNoStr selected by no is appended after one space. As in ExecTrgLCR, no
        ' error check follows the send.
        Communication.Send("*TRG " & trigNoStr(no))
    End Sub

    ''' <summary>
    ''' Get terminator(right now applicable for LAN only)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTerminator() As Boolean
        ' Holds the SendAndReceive result. It decides both the return value and whether the
        ' terminator type and string are changed at all.
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        ' TerminatorType is set to ANY before the terminator query is sent.
        Communication.TerminatorType = Communication_Base.TERMINATOR_TYPE.ANY
        ' Running the query under the ANY terminator type lets the reply be read while the
        ' terminator the instrument uses is still unknown. TimeoutDefault and the final True are
        ' the same arguments every settings query in this module passes.
        BoolRtn = Communication.SendAndReceive(":TRAN:TERM?", val, TimeoutDefault, True)
        If BoolRtn = True Then
            ' On GPIB a reply of "0" selects terminator LF and any other reply selects CRLF. On any
            ' other interface "0" selects CRLF and any other reply selects CR.
            Select Case Variable.Communication.InterfaceType
                Case Communication_Base.INTERFACE_TYPE.GPIB
                    If val = "0" Then
                        Variable.Communication.TerminatorType = Communication_Base.TERMINATOR_TYPE.LF
                    Else
                        Variable.Communication.TerminatorType = Communication_Base.TERMINATOR_TYPE.CRLF
                    End If
                Case Else
                    If val = "0" Then
                        Variable.Communication.TerminatorType = Communication_Base.TERMINATOR_TYPE.CRLF
                    Else
                        Variable.Communication.TerminatorType = Communication_Base.TERMINATOR_TYPE.CR
                    End If
            End Select
            ' TerminateString is derived from the type chosen just above, so the two fields always
            ' change together. On a failed query this method changes neither of them after the ANY
            ' assignment.
            Variable.Communication.TerminateString = Communication.GetTerminateString(Variable.Communication.TerminatorType)
        Else
            ' A failed query shows an error box and returns False without choosing a concrete
            ' terminator.
            MessageBox.Show(My.Resources.ErrGetterminator, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' True only when the query itself succeeded, which is also the only case in which the
        ' terminator type and string were updated.
        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get measurement result.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMeasure(ByRef val As String) As Boolean
        ' The timeout argument is far larger than the TimeoutDefault that the setting queries
        ' pass, so this call waits much longer for a reply.
        Return Communication.SendAndReceive(":MEAS?", val, TimeoutForever, True)
    End Function

    ''' <summary>
    ''' Identify model name.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetModel() As Boolean
        ' Overwritten by the SendAndReceive result before it is ever returned. The branches below
        ' then decide the final value according to which model text the reply contains.
        Dim BoolRtn As Boolean = True
        Dim mdlwd As String = ""

        ' The reply to the IEEE 488.2 *IDN? query is searched as a plain substring with IndexOf.
        ' When one search string is contained in another, the order of the branches therefore
        ' decides which model is stored.
        BoolRtn = Communication.SendAndReceive("*IDN?", mdlwd, TimeoutDefault, True)
        If BoolRtn = True Then
            ' A failed query skips every branch, so Variable.Model keeps whatever value it held
            ' before the call.
            If mdlwd.IndexOf("IM3570") >= 0 Then
                Variable.Model = Variable._MODEL.ZC_IM3570
                BoolRtn = False
            ElseIf mdlwd.IndexOf("IM3523") >= 0 Then
                Variable.Model = Variable._MODEL.BT_IM3523
                BoolRtn = False
            ElseIf mdlwd.IndexOf("IM3533-01") >= 0 Then
                ' This test must stay ahead of the next one. The text it searches for contains the
                ' next branch's search text, so if the two were swapped every -01 reply would be
                ' stored as ZC_IM3533.
                Variable.Model = Variable._MODEL.ZC_IM353301
                BoolRtn = False
            ElseIf mdlwd.IndexOf("IM3533") >= 0 Then
                Variable.Model = Variable._MODEL.ZC_IM3533
                BoolRtn = False
            ElseIf mdlwd.IndexOf("IM3536") >= 0 Then
                Variable.Model = Variable._MODEL.LC_IM3536
                BoolRtn = False
            ElseIf mdlwd.IndexOf("IM3590") >= 0 Then
                Variable.Model = Variable._MODEL.ZC_IM3590
                BoolRtn = False
            ElseIf mdlwd.IndexOf("IM7580A") >= 0 Then
                ' None of the five ZC7_ search strings contains another, so their relative order
                ' does not change which model is stored.
                Variable.Model = Variable._MODEL.ZC7_IM7580A
            ElseIf mdlwd.IndexOf("IM7581") >= 0 Then
                Variable.Model = Variable._MODEL.ZC7_IM7581
            ElseIf mdlwd.IndexOf("IM7583") >= 0 Then
                Variable.Model = Variable._MODEL.ZC7_IM7583
            ElseIf mdlwd.IndexOf("IM7585") >= 0 Then
                Variable.Model = Variable._MODEL.ZC7_IM7585
            ElseIf mdlwd.IndexOf("IM7587") >= 0 Then
                Variable.Model = Variable._MODEL.ZC7_IM7587
            Else
                ' A reply naming none of the listed models stores NONE. IsModel35XX and
                ' IsModel75XX then both return False, and the Select Case blocks on Model below
                ' fall to their Case Else branches where they have one.
                Variable.Model = Variable._MODEL.NONE
                BoolRtn = False
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Identify analog model(if analog model return true, or else false)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsModel35XX() As Boolean
        Dim BoolRtn As Boolean = False

        ' The six ZC_, BT_ and LC_ members listed here form the group. NONE and the five ZC7_
        ' models return False.
        Select Case Variable.Model
            Case Variable._MODEL.ZC_IM3570, Variable._MODEL.BT_IM3523, Variable._MODEL.ZC_IM3533, Variable._MODEL.ZC_IM353301, Variable._MODEL.LC_IM3536, Variable._MODEL.ZC_IM3590
                BoolRtn = True
            Case Else
                BoolRtn = False
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Identify LCR model(if LCR model return true, or else false)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsModel75XX() As Boolean
        Dim BoolRtn As Boolean = False

        ' The five ZC7_ models form this group. They are exactly the models whose sweep defaults
        ' InitSweepPoint writes into Sweep_IM758X rather than Variable.Sweep. NONE and every other
        ' model return False.
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                BoolRtn = True
            Case Else
                BoolRtn = False
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set the data format that is defined by :FORM:DATA command.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetDataFormat(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' val indexes dataformatStr, and the chosen text follows :FORM:DATA. The outcome comes
        ' only from Variable.CheckCommandErr, because the Boolean returned by Send is discarded.
        Communication.Send(":FORM:DATA " & dataformatStr(val))
        BoolRtn = Variable.CheckCommandErr
        ' No mirror field records the data format, so nothing is read back after success. A
        ' failure shows an error box and returns False.
        If BoolRtn = False Then
            MessageBox.Show(My.Resources.ErrSetdataformat, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set the long format setting of response message.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLongFormat(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' onoffStr(0) is the off text and onoffStr(1) the on text, the same mapping GetLimit and
        ' the other on/off getters use when decoding replies. val is therefore 0 for off and 1 for
        ' on.
        Communication.Send(":FORM:LONG " & onoffStr(val))
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = False Then
            MessageBox.Show(My.Resources.ErrSetlongformat, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set the header setting of response message.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetHeader(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Uses the same on/off indexing as SetLongFormat. No mirror is kept for the header
        ' setting, so success is not followed by a read-back.
        Communication.Send(":HEAD " & onoffStr(val))
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = False Then
            MessageBox.Show(My.Resources.ErrSetheader, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set secondary measurement item.
    ''' </summary>
    ''' <param name="val1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetMeasItem(ByVal val1 As Integer, ByVal val2 As Integer, ByVal val3 As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' How many items are sent depends on the model. Two go out for the ZC_IM3570, BT_IM3523,
        ' ZC_IM3533 and ZC_IM353301 group and for the ZC7_ group. Three go out only for LC_IM3536
        ' and ZC_IM3590, the only place val3 is used. Each value is formatted by ValueToString
        ' with "D".
        Select Case Variable.Model
            Case Variable._MODEL.ZC_IM3570, Variable._MODEL.BT_IM3523, Variable._MODEL.ZC_IM3533, Variable._MODEL.ZC_IM353301
                Communication.Send(":MEASure:ITEM " & ValueToString(val1, "D") & "," & ValueToString(val2, "D"))
            Case Variable._MODEL.LC_IM3536, Variable._MODEL.ZC_IM3590
                Communication.Send(":MEASure:ITEM " & ValueToString(val1, "D") & "," & ValueToString(val2, "D") & "," & ValueToString(val3, "D"))
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Communication.Send(":MEASure:ITEM " & ValueToString(val1, "D") & "," & ValueToString(val2, "D"))
            Case Else
                ' An unrecognised model such as NONE returns False at once, with no command and no
                ' message box, unlike the error path below.
                Return False
        End Select

        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = False Then
            MessageBox.Show(My.Resources.ErrSetmeasitem, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set the instrument operating mode (Grounding area).
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetMode(ByVal val As String) As Boolean
        ' val is sent after :MODE exactly as given. It is not checked against modeStr, so any text
        ' reaches the instrument.
        Dim BoolRtn As Boolean = False

        'Execute set mode command.
        BoolRtn = Communication.Send(":MODE " & val)
        If Variable.CheckCommandErr = True Then ' No error
            ' Get the present mode.
            GetMode()
            ' GetMode re-reads the mode, so Variable.mode follows the instrument's reply rather
            ' than the text passed in. GetMode's own result is ignored and True is returned.
            BoolRtn = True
        Else ' Error occurs
            MessageBox.Show(My.Resources.ErrSetmode, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get the instrument operating mode (Grounding area).
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMode() As Boolean
        Dim BoolRtn As Boolean = False
        Dim modeval As String = ""

        'Execute the queue command.
        Communication.SendAndReceive(":MODE?", modeval, TimeoutDefault, True)
        ' The Boolean returned by SendAndReceive is ignored here. Success is taken from
        ' Variable.CheckCommandErr alone, the same pattern the setting getters below use.
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then ' No error
            ' Set the grouding area mode.
            Select Case modeval
                ' modeStr(0), (1) and (2) map to LCR, ANALYZER and TRANSFORMER. A reply matching
                ' none of them leaves Variable.mode unchanged, while the method still returns
                ' True.
                Case modeStr(0)
                    Variable.mode = Variable._MODE.LCR
                Case modeStr(1)
                    Variable.mode = Variable._MODE.ANALYZER
                Case modeStr(2)
                    Variable.mode = Variable._MODE.TRANSFORMER
                Case Else
            End Select
        Else ' Error occurs
            MessageBox.Show(My.Resources.ErrSetmode, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' SetMode calls this after a successful :MODE command and ignores the Boolean returned
        ' here.
        Return BoolRtn
    End Function

    ''' <summary>
    ''' Check the mode is selectable in the model.
    ''' </summary>
    ''' <param name="m"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckMode(ByVal m As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Only IM758X models accept the LCR or analyzer mode. The transformer mode and any other
        ' value always return False. mode is written only when the check passes.
        Select Case m
            Case Variable._MODE.LCR
                If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or _
                   Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or _
                   Variable.Model = Variable._MODEL.ZC7_IM7587 Then
                    BoolRtn = True
                End If
            Case Variable._MODE.ANALYZER
                If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or _
                   Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or _
                   Variable.Model = Variable._MODEL.ZC7_IM7587 Then
                    BoolRtn = True
                End If
            Case Variable._MODE.TRANSFORMER
        End Select

        If BoolRtn = True Then
            Variable.mode = m
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Initialize model.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitModel()
        ' Until SetModel stores a real model, NONE sends every Select Case on Model to its Case
        ' Else branch where one exists, and makes IsModel35XX and IsModel75XX both False.
        Variable.Model = Variable._MODEL.NONE
    End Sub

    ''' <summary>
    ''' Initialize the measurement mode.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitMode()
        ' Reset relies on this assignment running before InitPara, which reads mode to pick its
        ' branch.
        Variable.mode = Variable._MODE.LCR
    End Sub

    ''' <summary>
    ''' Initialize measuring function and graph type.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitPara()
        ' Writes the four para slots from fixed values and sends nothing. ANALYZER mode matches no
        ' case, so in that mode para keeps its previous contents.
        Select Case mode
            Case Variable._MODE.LCR
                Select Case Variable.Model
                    ' This model puts Z_deg in para(1), while the other models below put it in
                    ' para(2). Its slots 3 and 4 stay NONE, which matches GetParameter: that
                    ' method never queries those two slots for this model and sets them to NONE
                    ' instead.
                    Case Variable._MODEL.BT_IM3523
                        Variable.para(0) = 1
                        Variable.para(1) = Variable._PARAMETER.Z_deg
                        Variable.para(2) = Variable._PARAMETER.NONE
                        Variable.para(3) = Variable._PARAMETER.NONE
                    Case Variable._MODEL.LC_IM3536
                        Variable.para(0) = 1
                        Variable.para(1) = Variable._PARAMETER.NONE
                        Variable.para(2) = Variable._PARAMETER.Z_deg
                        Variable.para(3) = Variable._PARAMETER.NONE
                    Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                        Variable.para(0) = 1
                        Variable.para(1) = Variable._PARAMETER.NONE
                        Variable.para(2) = Variable._PARAMETER.Z_deg
                        Variable.para(3) = Variable._PARAMETER.NONE
                    Case Else 'IM3533-01, IM3533, IM3570, IM3590
                        Variable.para(0) = 1
                        Variable.para(1) = Variable._PARAMETER.NONE
                        Variable.para(2) = Variable._PARAMETER.Z_deg
                        Variable.para(3) = Variable._PARAMETER.NONE
                End Select
            Case Variable._MODE.TRANSFORMER
                ' The transformer defaults put one value in both para(0) and para(1).
                ' SetParameter_Trans and GetParameter_Trans keep the same pairing by writing the
                ' measured parameter to both slots.
                Variable.para(0) = 11
                Variable.para(1) = 11
                Variable.para(2) = 19
                Variable.para(3) = Variable._PARAMETER.NONE
        End Select
    End Sub

    ''' <summary>
    ''' Initialize basic setup(LCR mode)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitBasicSetup()
        ' Fixed defaults for the AC mirrors, written without contacting the instrument. SyncLCRset
        ' and SyncTRANSset later overwrite them with values read back from the instrument.
        Variable.freq = 1000
        Variable.level = Variable._LEVEL.VOLT
        Variable.level_v = 1.0
        Variable.level_cv = 1.0
        Variable.level_cc = 0.01
        ' level_p and level_i start at 0.0. Only the ZC7_ branches of SetLevelVal and GetLevelVal
        ' use these two fields.
        Variable.level_p = 0.0
        Variable.level_i = 0.0
        Variable.limit = Variable._ONOFF.OFF
        ' SetLimitVal compares against limit_v when the level type is CCURR, and against limit_i
        ' when it is VOLT or CVOLT.
        Variable.limit_v = 5.0
        Variable.limit_i = 0.1
        Variable.speed = Variable._SPEED.MED
        Variable.wave = Variable._WAVE.TRI
        Variable.range_auto = Variable._ONOFF.ON
        ' GetInitRange gives 0 for ZC7_ models and 3 otherwise. The mirror is a zero-based index,
        ' the same form GetRange produces by subtracting one from the instrument's reply.
        Variable.range = GetInitRange()
        Variable.lo0 = Variable._ONOFF.OFF
        Variable.trig = Variable._TRIG.INT
        ' ave_num starts at 1, the same count GetAveNum stores when the instrument reports that
        ' averaging is off.
        Variable.ave_num = 1
        Variable.trig_delay_time = 0.0
        Variable.dc_bias = Variable._ONOFF.OFF
        Variable.dc_bias_level = 0.0
        Variable.trig_sync = Variable._ONOFF.OFF
        Variable.trig_sync_time = 0.001
    End Sub

    ''' <summary>
    ''' Initialize only for IM3570 dcr setup.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitDcrSetup()
        ' Defaults for the DC mirrors, again sent nowhere. Several DC getters are gated to
        ' ZC_IM3570 and return False for other models, so on those models these defaults are the
        ' values the mirrors keep.
        Variable.level_dc = Variable._LEVEL.VOLT
        ' GetInitVVal_dc returns 1.0 for ZC_IM3570 and 2.0 for every other model, NONE included.
        Variable.level_v_dc = GetInitVVal_dc()
        Variable.level_cv_dc = 1.0
        Variable.level_cc_dc = 0.01
        Variable.limit_dc = Variable._ONOFF.OFF
        Variable.limit_v_dc = 2.5
        Variable.limit_i_dc = 0.1
        Variable.speed_dc = Variable._SPEED.MED
        Variable.range_auto_dc = Variable._ONOFF.ON
        ' Shares GetInitRange with the AC range, so both range indices start at the same value.
        Variable.range_dc = GetInitRange()
        Variable.lo0_dc = Variable._ONOFF.OFF
        Variable.ave_num_dc = 1
        Variable.trig_delay_time_dc = 0.0003
        Variable.meas_offset_dc = Variable._ONOFF.OFF
        Variable.dc_delay_time_dc = 0.0
        Variable.adj_delay_time_dc = 0.003
        ' line_freq_dc starts at SIXTY. GetLineFreq returns early for ZC_IM3570 and the ZC7_
        ' models, so on those models this default is never replaced by a reply.
        Variable.line_freq_dc = Variable._LINEFREQ_DC.SIXTY
        ' temp_dc starts OFF. For every model that GetTempAdj excludes, this default is what the
        ' mirror keeps.
        Variable.temp_dc = Variable._OFFON.OFF
        Variable.temp_base_dc = 20.0
        ' temp_base_dc and temp_coe_dc are the pair that GetTempPara fills from the two
        ' comma-separated fields of its reply.
        Variable.temp_coe_dc = 3930
    End Sub

    ''' <summary>
    ''' Initialize sweep.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitSweep()
        'Main Source
        Select Case Variable.Model
            ' ZC7_ models store a _SWEEPMAIN_IM758X value in main_source and every other model
            ' stores a _SWEEPMAIN value. The stored number must therefore always be read with the
            ' enumeration that matches Variable.Model.
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Variable.Sweep.main_source = Variable._SWEEPMAIN_IM758X.FREQ
            Case Else
                Variable.Sweep.main_source = Variable._SWEEPMAIN.FREQ
        End Select
        'Trig
        Variable.Sweep.trig = Variable._SWEEPTRIG.CYCLE
        'Draw
        Variable.Sweep.draw = Variable._SWEEPDRAW.CONT
        'Delay Time
        Variable.Sweep.delay_time = 0.0
        'Sub Source
        Variable.Sweep.sub_source = Variable._SWEEPSUB.OFF
        'Sweep Type(not used such as this)
        Variable.Sweep.sweep_set_mode = 4
        'Sweep point
        InitSweepPoint(Variable.Sweep.main_source)
        'Segment On
        Variable.segmentsweep = Variable._SEGMENTSWEEP.SEGOFF
        'Graph Color
        Variable.graphcolor(0) = 0
        ' graphcolor(0) to (3) start at 0, the same value GetGraphClor stores when the instrument
        ' answers OFF for a trace.
        Variable.graphcolor(1) = 0
        Variable.graphcolor(2) = 0
        Variable.graphcolor(3) = 0
    End Sub

    ''' <summary>
    ''' Initialize main source sweep point
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitSweepPoint(ByVal source As Integer)
        ' For ZC_IM3570 and the Case Else models the defaults go into the single Variable.Sweep
        ' record, and source must be a _SWEEPMAIN value. For the five ZC7_ models they go into
        ' Sweep_IM758X(source), one record per main source, so source is also the array index. A
        ' source value matching no case leaves every record untouched.
        Select Case Variable.Model
            Case Variable._MODEL.ZC_IM3570
                Select Case source
                    Case Variable._SWEEPMAIN.FREQ
                        ' In each default set, center is the midpoint of start and stop and span
                        ' is their distance. Here (1000 + 1000000) / 2 = 500500 and 1000000 - 1000
                        ' = 999000. The step 4995 is 999000 / 200, the span divided into the 200
                        ' gaps between 201 points.
                        Variable.Sweep.sweep_num = 201
                        Variable.Sweep.sweep1_start = 1000
                        Variable.Sweep.sweep1_stop = 1000000
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LOG
                        Variable.Sweep.sweep2_center = 500500
                        Variable.Sweep.sweep2_span = 999000
                        Variable.Sweep.sweep3_start = 1000
                        Variable.Sweep.sweep3_step = 4995
                        Variable.Sweep.sweep4_point = 1000
                    Case Variable._SWEEPMAIN.ZTD
                        ' For this source, 0.05 to 1.0 gives center 0.525 and span 0.95. The step
                        ' 0.019 equals 0.95 / 50, and the point count is 50.
                        Variable.Sweep.sweep_num = 50
                        Variable.Sweep.sweep1_start = 0.05
                        Variable.Sweep.sweep1_stop = 1.0
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.525
                        Variable.Sweep.sweep2_span = 0.95
                        Variable.Sweep.sweep3_start = 0.05
                        Variable.Sweep.sweep3_step = 0.019
                        Variable.Sweep.sweep4_point = 0.05
                    Case Variable._SWEEPMAIN.ZTR
                        ' Identical to the ZTD defaults just above.
                        Variable.Sweep.sweep_num = 50
                        Variable.Sweep.sweep1_start = 0.05
                        Variable.Sweep.sweep1_stop = 1.0
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.525
                        Variable.Sweep.sweep2_span = 0.95
                        Variable.Sweep.sweep3_start = 0.05
                        Variable.Sweep.sweep3_step = 0.019
                        Variable.Sweep.sweep4_point = 0.05
                    Case Variable._SWEEPMAIN.ZTL
                        ' Start 0.0005 and stop 0.01 give center 0.00525 and span 0.0095. The step
                        ' 0.00019 is 0.0095 / 50.
                        Variable.Sweep.sweep_num = 50
                        Variable.Sweep.sweep1_start = 0.0005
                        Variable.Sweep.sweep1_stop = 0.01
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.00525
                        Variable.Sweep.sweep2_span = 0.0095
                        Variable.Sweep.sweep3_start = 0.0005
                        Variable.Sweep.sweep3_step = 0.00019
                        Variable.Sweep.sweep4_point = 0.0005
                    Case Variable._SWEEPMAIN.BUFF
                        ' There are 51 points from 0 to 1.0 with step 0.02, so 50 gaps of 0.02
                        ' cover the span 1.0 exactly. The center 0.5 is the midpoint.
                        Variable.Sweep.sweep_num = 51
                        Variable.Sweep.sweep1_start = 0
                        Variable.Sweep.sweep1_stop = 1.0
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.5
                        Variable.Sweep.sweep2_span = 1.0
                        Variable.Sweep.sweep3_start = 0
                        Variable.Sweep.sweep3_step = 0.02
                        Variable.Sweep.sweep4_point = 0
                End Select
            Case Variable._MODEL.ZC7_IM7580A
                Select Case source
                    Case Variable._SWEEPMAIN_IM758X.FREQ
                        ' Frequency defaults for this model run from 1000000 to 300000000, the
                        ' same bounds CheckFreq accepts for it. They give center 150500000 and
                        ' span 299000000, and the step 1495000 is 299000000 / 200 for 201 points.
                        Variable.Sweep_IM758X(source).sweep_num = 201
                        Variable.Sweep_IM758X(source).sweep1_start = 1000000
                        Variable.Sweep_IM758X(source).sweep1_stop = 300000000.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LOG
                        Variable.Sweep_IM758X(source).sweep2_center = 150500000.0
                        Variable.Sweep_IM758X(source).sweep2_span = 299000000.0
                        Variable.Sweep_IM758X(source).sweep3_start = 1000000
                        Variable.Sweep_IM758X(source).sweep3_step = 1495000
                        Variable.Sweep_IM758X(source).sweep4_point = 1000000
                    Case Variable._SWEEPMAIN_IM758X.TRAN
                        ' The TRAN defaults are identical for all five ZC7_ models: -1.0 to 1.0,
                        ' center 0.0, span 2.0, with the step left at 0.0 and sweep4_point at the
                        ' start value.
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = -1.0
                        Variable.Sweep_IM758X(source).sweep1_stop = 1.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 2.0
                        Variable.Sweep_IM758X(source).sweep3_start = -1.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = -1.0
                    Case Variable._SWEEPMAIN_IM758X.VOLT
                        ' For VOLT and for CURR below, center, span, sweep3_start and step stay
                        ' 0.0. Only start, stop, scale, point count and sweep4_point get real
                        ' values, here 0.399 to 0.502.
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.399
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.502
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.399
                    Case Variable._SWEEPMAIN_IM758X.CURR
                        ' CURR runs from 0.00797 to 0.01004, and sweep4_point equals the start, as
                        ' it does for every source.
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.00797
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.01004
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.00797
                End Select
            Case Variable._MODEL.ZC7_IM7581
                Select Case source
                    Case Variable._SWEEPMAIN_IM758X.FREQ
                        ' Differs from the ZC7_IM7580A set only in the start of 100000. (100000 +
                        ' 300000000) / 2 = 150050000, the span is 299900000, and the step 1499500
                        ' is 299900000 / 200. The start also equals CheckFreq's lower bound for
                        ' this model.
                        Variable.Sweep_IM758X(source).sweep_num = 201
                        Variable.Sweep_IM758X(source).sweep1_start = 100000
                        Variable.Sweep_IM758X(source).sweep1_stop = 300000000.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LOG
                        Variable.Sweep_IM758X(source).sweep2_center = 150050000.0
                        Variable.Sweep_IM758X(source).sweep2_span = 299900000.0
                        Variable.Sweep_IM758X(source).sweep3_start = 100000
                        Variable.Sweep_IM758X(source).sweep3_step = 1499500
                        Variable.Sweep_IM758X(source).sweep4_point = 100000
                    Case Variable._SWEEPMAIN_IM758X.TRAN
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = -1.0
                        Variable.Sweep_IM758X(source).sweep1_stop = 1.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 2.0
                        Variable.Sweep_IM758X(source).sweep3_start = -1.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = -1.0
                    Case Variable._SWEEPMAIN_IM758X.VOLT
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.399
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.502
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.399
                    Case Variable._SWEEPMAIN_IM758X.CURR
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.00797
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.01004
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.00797
                End Select
            Case Variable._MODEL.ZC7_IM7583
                Select Case source
                    Case Variable._SWEEPMAIN_IM758X.FREQ
                        ' A stop of 600000000 gives center 300500000 and span 599000000. The
                        ' stored step is 3000000. Start and stop match CheckFreq's bounds for this
                        ' model.
                        Variable.Sweep_IM758X(source).sweep_num = 201
                        Variable.Sweep_IM758X(source).sweep1_start = 1000000
                        Variable.Sweep_IM758X(source).sweep1_stop = 600000000.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LOG
                        Variable.Sweep_IM758X(source).sweep2_center = 300500000.0
                        Variable.Sweep_IM758X(source).sweep2_span = 599000000
                        Variable.Sweep_IM758X(source).sweep3_start = 1000000
                        Variable.Sweep_IM758X(source).sweep3_step = 3000000
                        Variable.Sweep_IM758X(source).sweep4_point = 1000000
                    Case Variable._SWEEPMAIN_IM758X.TRAN
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = -1.0
                        Variable.Sweep_IM758X(source).sweep1_stop = 1.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 2.0
                        Variable.Sweep_IM758X(source).sweep3_start = -1.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = -1.0
                    Case Variable._SWEEPMAIN_IM758X.VOLT
                        ' For this model the VOLT stop 0.502 and the CURR stop 0.01004 below are
                        ' equal to the CVOLT and CCURR upper bounds that CheckLevVal applies to
                        ' it.
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.399
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.502
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.399
                    Case Variable._SWEEPMAIN_IM758X.CURR
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.00797
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.01004
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.00797
                End Select
            Case Variable._MODEL.ZC7_IM7585
                Select Case source
                    Case Variable._SWEEPMAIN_IM758X.FREQ
                        ' A stop of 1300000000 gives center 650500000 and span 1299000000. The
                        ' stored step is 6500000, and the start and stop again equal CheckFreq's
                        ' bounds.
                        Variable.Sweep_IM758X(source).sweep_num = 201
                        Variable.Sweep_IM758X(source).sweep1_start = 1000000
                        Variable.Sweep_IM758X(source).sweep1_stop = 1300000000.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LOG
                        Variable.Sweep_IM758X(source).sweep2_center = 650500000.0
                        Variable.Sweep_IM758X(source).sweep2_span = 1299000000.0
                        Variable.Sweep_IM758X(source).sweep3_start = 1000000
                        Variable.Sweep_IM758X(source).sweep3_step = 6500000.0
                        Variable.Sweep_IM758X(source).sweep4_point = 1000000
                    Case Variable._SWEEPMAIN_IM758X.TRAN
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = -1.0
                        Variable.Sweep_IM758X(source).sweep1_stop = 1.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 2.0
                        Variable.Sweep_IM758X(source).sweep3_start = -1.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = -1.0
                    Case Variable._SWEEPMAIN_IM758X.VOLT
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.399
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.502
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.399
                    Case Variable._SWEEPMAIN_IM758X.CURR
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.00797
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.01004
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.00797
                End Select
            Case Variable._MODEL.ZC7_IM7587
                Select Case source
                    Case Variable._SWEEPMAIN_IM758X.FREQ
                        ' A stop of 3000000000 gives center 1500500000 and span 2999000000. This
                        ' stop is also the upper bound CheckFreq accepts for ZC7_IM7587.
                        Variable.Sweep_IM758X(source).sweep_num = 201
                        Variable.Sweep_IM758X(source).sweep1_start = 1000000
                        Variable.Sweep_IM758X(source).sweep1_stop = 3000000000.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LOG
                        Variable.Sweep_IM758X(source).sweep2_center = 1500500000.0
                        Variable.Sweep_IM758X(source).sweep2_span = 2999000000.0
                        Variable.Sweep_IM758X(source).sweep3_start = 1000000
                        Variable.Sweep_IM758X(source).sweep3_step = 15000000.0
                        Variable.Sweep_IM758X(source).sweep4_point = 1000000
                    Case Variable._SWEEPMAIN_IM758X.TRAN
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = -1.0
                        Variable.Sweep_IM758X(source).sweep1_stop = 1.0
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 2.0
                        Variable.Sweep_IM758X(source).sweep3_start = -1.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = -1.0
                    Case Variable._SWEEPMAIN_IM758X.VOLT
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.399
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.502
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.399
                    Case Variable._SWEEPMAIN_IM758X.CURR
                        Variable.Sweep_IM758X(source).sweep_num = 50
                        Variable.Sweep_IM758X(source).sweep1_start = 0.00797
                        Variable.Sweep_IM758X(source).sweep1_stop = 0.01004
                        Variable.Sweep_IM758X(source).sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep_IM758X(source).sweep2_center = 0.0
                        Variable.Sweep_IM758X(source).sweep2_span = 0.0
                        Variable.Sweep_IM758X(source).sweep3_start = 0.0
                        Variable.Sweep_IM758X(source).sweep3_step = 0.0
                        Variable.Sweep_IM758X(source).sweep4_point = 0.00797
                End Select
            Case Else
                Select Case source
                    Case Variable._SWEEPMAIN.FREQ
                        ' Generic frequency defaults run from 1000 to 100000, giving center 50500
                        ' and span 99000. The step 495 is 99000 / 200 for 201 points. Only the
                        ' stop, and the values derived from it, differ from the ZC_IM3570 set.
                        Variable.Sweep.sweep_num = 201
                        Variable.Sweep.sweep1_start = 1000
                        Variable.Sweep.sweep1_stop = 100000
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LOG
                        Variable.Sweep.sweep2_center = 50500
                        Variable.Sweep.sweep2_span = 99000
                        Variable.Sweep.sweep3_start = 1000
                        Variable.Sweep.sweep3_step = 495
                        Variable.Sweep.sweep4_point = 1000
                    Case Variable._SWEEPMAIN.ZTD
                        ' The ZTD, ZTR, ZTL and BUFF defaults below repeat the ZC_IM3570 values
                        ' above exactly.
                        Variable.Sweep.sweep_num = 50
                        Variable.Sweep.sweep1_start = 0.05
                        Variable.Sweep.sweep1_stop = 1.0
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.525
                        Variable.Sweep.sweep2_span = 0.95
                        Variable.Sweep.sweep3_start = 0.05
                        Variable.Sweep.sweep3_step = 0.019
                        Variable.Sweep.sweep4_point = 0.05
                    Case Variable._SWEEPMAIN.ZTR
                        Variable.Sweep.sweep_num = 50
                        Variable.Sweep.sweep1_start = 0.05
                        Variable.Sweep.sweep1_stop = 1.0
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.525
                        Variable.Sweep.sweep2_span = 0.95
                        Variable.Sweep.sweep3_start = 0.05
                        Variable.Sweep.sweep3_step = 0.019
                        Variable.Sweep.sweep4_point = 0.05
                    Case Variable._SWEEPMAIN.ZTL
                        Variable.Sweep.sweep_num = 50
                        Variable.Sweep.sweep1_start = 0.0005
                        Variable.Sweep.sweep1_stop = 0.01
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.00525
                        Variable.Sweep.sweep2_span = 0.0095
                        Variable.Sweep.sweep3_start = 0.0005
                        Variable.Sweep.sweep3_step = 0.00019
                        Variable.Sweep.sweep4_point = 0.0005
                    Case Variable._SWEEPMAIN.BUFF
                        Variable.Sweep.sweep_num = 51
                        Variable.Sweep.sweep1_start = 0
                        Variable.Sweep.sweep1_stop = 1.0
                        Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Variable.Sweep.sweep2_center = 0.5
                        Variable.Sweep.sweep2_span = 1.0
                        Variable.Sweep.sweep3_start = 0
                        Variable.Sweep.sweep3_step = 0.02
                        Variable.Sweep.sweep4_point = 0
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Check the parameter set.
    ''' </summary>
    ''' <param name="val1"></param>
    ''' <param name="val2"></param>
    ''' <param name="val3"></param>
    ''' <param name="val4"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetParameter(ByVal val1 As Integer, ByVal val2 As Integer, ByVal val3 As Integer, ByVal val4 As Integer) As Boolean
        ' Reflects only the last command actually sent. When every value already matches its
        ' mirror, nothing is sent and False is returned.
        Dim BoolRtn As Boolean = False

        ' Each of the four slots is sent only when the new value differs from its mirror. The
        ' mirror is updated only after Variable.CheckCommandErr reports success, so a rejected
        ' slot keeps its old value while the later slots are still attempted.
        Select Case Variable.Model
            Case Variable._MODEL.LC_IM3536
                If val1 <> Variable.para(0) Then
                    ' paracmd_IM3536 maps the parameter number to command text. GetParameter
                    ' searches the same table with Array.IndexOf when it reads the slot back, so
                    ' the order of that table defines the parameter numbering for this model.
                    Communication.Send("PAR1 " & paracmd_IM3536(val1))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(0) = val1
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                ' For example, with para(1) already 5, a call passing val2 = 5 skips PAR2 entirely
                ' and leaves the result to the other slots.
                If val2 <> Variable.para(1) Then
                    Communication.Send("PAR2 " & paracmd_IM3536(val2))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(1) = val2
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                If val3 <> Variable.para(2) Then
                    Communication.Send("PAR3 " & paracmd_IM3536(val3))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(2) = val3
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                If val4 <> Variable.para(3) Then
                    Communication.Send("PAR4 " & paracmd_IM3536(val4))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(3) = val4
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            ' The five ZC7_ models follow the same four-slot pattern using the paracmd_IM758X
            ' table.
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                If val1 <> Variable.para(0) Then
                    Communication.Send("PAR1 " & paracmd_IM758X(val1))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(0) = val1
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                If val2 <> Variable.para(1) Then
                    Communication.Send("PAR2 " & paracmd_IM758X(val2))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(1) = val2
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                If val3 <> Variable.para(2) Then
                    Communication.Send("PAR3 " & paracmd_IM758X(val3))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(2) = val3
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                If val4 <> Variable.para(3) Then
                    Communication.Send("PAR4 " & paracmd_IM758X(val4))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(3) = val4
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Case Else
                ' All remaining models, NONE included, use the shared paracmd table.
                If val1 <> Variable.para(0) Then
                    Communication.Send("PAR1 " & paracmd(val1))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(0) = val1
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                If val2 <> Variable.para(1) Then
                    Communication.Send("PAR2 " & paracmd(val2))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(1) = val2
                    Else
                        MessageBox.Show(My.Resources.ErrSetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
                ' BT_IM3523 is handled with two slots only. val3 and val4 are ignored, and para(2)
                ' and para(3) keep their values, which InitPara and GetParameter hold at NONE for
                ' this model.
                If Variable.Model <> Variable._MODEL.BT_IM3523 Then
                    If val3 <> Variable.para(2) Then
                        Communication.Send("PAR3 " & paracmd(val3))
                        BoolRtn = Variable.CheckCommandErr
                        If BoolRtn = True Then
                            Variable.para(2) = val3
                        Else
                            MessageBox.Show(My.Resources.ErrSetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                    If val4 <> Variable.para(3) Then
                        Communication.Send("PAR4 " & paracmd(val4))
                        BoolRtn = Variable.CheckCommandErr
                        If BoolRtn = True Then
                            Variable.para(3) = val4
                        Else
                            MessageBox.Show(My.Resources.ErrSetpara4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                End If
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Check the parameter set for ANA mode.
    ''' </summary>
    ''' <param name="measpara"></param>
    ''' <param name="showpara"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetParameter_Trans(ByVal measpara As Integer, ByVal showpara As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' measpara is compared only with para(0). On success it is written to both para(0) and
        ' para(1), so this method never lets the two slots diverge. Every model uses the shared
        ' paracmd table here.
        If measpara <> Variable.para(0) Then
            Communication.Send(":TRANS:PAR:MEAS " & paracmd(measpara))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                Variable.para(0) = measpara
                Variable.para(1) = measpara
            Else
                MessageBox.Show(My.Resources.ErrSetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' showpara lives in para(2). As in SetParameter, the return value is the outcome of the
        ' last command sent, and it is False when neither value changed.
        If showpara <> Variable.para(2) Then
            Communication.Send(":TRANS:PAR " & paracmd(showpara))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                Variable.para(2) = showpara
            Else
                MessageBox.Show(My.Resources.ErrSetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get the parameter set.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetParameter() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        ' Each slot is queried in turn, and the reply becomes a number through Array.IndexOf on
        ' the model's command table, the reverse of SetParameter's lookup. IndexOf returns -1 for
        ' a reply not found in the table, and that -1 is stored in the slot.
        Select Case Variable.Model
            Case Variable._MODEL.LC_IM3536
                Communication.SendAndReceive("PAR1?", val, TimeoutDefault, True)
                ' A failed query leaves that slot's previous value and shows an error, but the
                ' next slot is still queried. The return value reflects only the last query made.
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(0) = Array.IndexOf(paracmd_IM3536, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive("PAR2?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(1) = Array.IndexOf(paracmd_IM3536, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive("PAR3?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(2) = Array.IndexOf(paracmd_IM3536, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive("PAR4?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(3) = Array.IndexOf(paracmd_IM3536, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Communication.SendAndReceive("PAR1?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(0) = Array.IndexOf(paracmd_IM758X, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive("PAR2?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(1) = Array.IndexOf(paracmd_IM758X, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive("PAR3?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(2) = Array.IndexOf(paracmd_IM758X, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive("PAR4?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(3) = Array.IndexOf(paracmd_IM758X, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Case Else
                Communication.SendAndReceive("PAR1?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(0) = Array.IndexOf(paracmd, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive("PAR2?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.para(1) = Array.IndexOf(paracmd, val)
                Else
                    MessageBox.Show(My.Resources.ErrGetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' For BT_IM3523, slots 3 and 4 are set to NONE without any query, so the result
                ' comes from the PAR2 query alone.
                If Variable.Model = Variable._MODEL.BT_IM3523 Then
                    Variable.para(2) = Variable._PARAMETER.NONE
                    Variable.para(3) = Variable._PARAMETER.NONE
                Else
                    Communication.SendAndReceive("PAR3?", val, TimeoutDefault, True)
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(2) = Array.IndexOf(paracmd, val)
                    Else
                        MessageBox.Show(My.Resources.ErrGetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Communication.SendAndReceive("PAR4?", val, TimeoutDefault, True)
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Variable.para(3) = Array.IndexOf(paracmd, val)
                    Else
                        MessageBox.Show(My.Resources.ErrGetpara4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get the parameter set for ANA mode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetParameter_Trans() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        ' para(0) and para(1) receive the same IndexOf result, mirroring SetParameter_Trans. The
        ' value -1 is stored when the reply is not found in paracmd.
        Communication.SendAndReceive(":TRANS:PAR:MEAS?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.para(0) = Array.IndexOf(paracmd, val)
            Variable.para(1) = Array.IndexOf(paracmd, val)
        Else
            MessageBox.Show(My.Resources.ErrGetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The second query fills para(2). The returned value reflects this second query only,
        ' whatever happened to the first one.
        Communication.SendAndReceive(":TRANS:PAR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.para(2) = Array.IndexOf(paracmd, val)
        Else
            MessageBox.Show(My.Resources.ErrGetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get the parameter set.
    ''' </summary>
    ''' <param name="no"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetParaStr(ByRef no As Integer) As String()
        ' Returns a whole label array chosen by mode and model, not a single label, and callers
        ' index it themselves. The no argument is read only in transformer mode.
        Select Case Variable.mode
            Case Variable._MODE.LCR
                Select Case Variable.Model
                    Case Variable._MODEL.BT_IM3523
                        Return paralabel_IM3523
                    Case Variable._MODEL.ZC_IM3533
                        Return paralabel_IM3533
                    Case Variable._MODEL.ZC_IM353301
                        Return paralabel_IM353301
                    Case Variable._MODEL.LC_IM3536
                        Return paralabel_IM3536
                    Case Variable._MODEL.ZC_IM3570
                        Return paralabel_IM3570
                    Case Variable._MODEL.ZC_IM3590
                        Return paralabel_IM3590
                    Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                        Return paralabel_IM758X
                    Case Else
                        Return paralabel_IM3570
                End Select
            Case Variable._MODE.TRANSFORMER
                ' In transformer mode, slots 0 and 1 share paralabel_TransL and any other slot
                ' number gets paralabel_Trans. This lines up with SetParameter_Trans storing one
                ' measured parameter in para(0) and para(1).
                Select Case no
                    Case 0
                        Return paralabel_TransL
                    Case 1
                        Return paralabel_TransL
                    Case Else
                        Return paralabel_Trans
                End Select
            Case Variable._MODE.ANALYZER
                ' ANALYZER mode has its own tables. ZC_IM353301 and ZC_IM3590 share one, the ZC7_
                ' models share another, and every model not listed falls back to the ZC_IM3570
                ' analyzer labels.
                Select Case Variable.Model
                    Case Variable._MODEL.ZC_IM3570
                        Return paralabel_Ana_IM3570
                    Case Variable._MODEL.ZC_IM353301, Variable._MODEL.ZC_IM3590
                        Return paralabel_Ana_IM3533S
                    Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                        Return paralabel_Ana_IM758X
                    Case Else
                        Return paralabel_Ana_IM3570
                End Select
            ' Any other mode value falls back to the ZC_IM3570 LCR labels, so every path returns
            ' one of the label tables.
            Case Else
                Return paralabel_IM3570
        End Select
    End Function

    ''' <summary>
    ''' Get the parameter unit set.
    ''' </summary>
    ''' <param name="no"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetParaUnitStr(ByRef no As Integer) As String
        ' no indexes a unit table chosen by model and by aplilang. Only the exact text "ja-JP"
        ' selects the _JP tables, and any other culture name, including another Japanese variant,
        ' gets the _US tables.
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Select Case aplilang
                    Case "ja-JP"
                        Return unitStr_IM758X_JP(no)
                    Case Else
                        Return unitStr_IM758X_US(no)
                End Select
            Case Variable._MODEL.LC_IM3536
                Select Case aplilang
                    Case "ja-JP"
                        Return unitStr_IM3536_JP(no)
                    Case Else
                        Return unitStr_IM3536_US(no)
                End Select
            Case Else
                Select Case aplilang
                    Case "ja-JP"
                        Return unitStr_JP(no)
                    Case Else
                        Return unitStr_US(no)
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Get the parameter unit set.
    ''' </summary>
    ''' <param name="no"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetParaUnitStr2(ByRef no As Integer) As String
        ' The model and language branches match GetParaUnitStr exactly; only the table names
        ' differ, using the unitStr2_ family.
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Select Case aplilang
                    Case "ja-JP"
                        Return unitStr2_IM758X_JP(no)
                    Case Else
                        Return unitStr2_IM758X_US(no)
                End Select
            Case Variable._MODEL.LC_IM3536
                Select Case aplilang
                    Case "ja-JP"
                        Return unitStr2_IM3536_JP(no)
                    Case Else
                        Return unitStr2_IM3536_US(no)
                End Select
            Case Else
                Select Case aplilang
                    Case "ja-JP"
                        Return unitStr2_JP(no)
                    Case Else
                        Return unitStr2_US(no)
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Get max number of parameter.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMaxParameter() As Integer
        ' Returns 1 for BT_IM3523 and 3 for the other models in LCR mode, 2 in transformer mode
        ' and 1 in analyzer mode. A mode outside these three reaches End Function without a Return
        ' and yields 0, the Integer default.
        Select Case mode
            Case Variable._MODE.LCR
                Select Case Variable.Model
                    Case Variable._MODEL.BT_IM3523
                        Return 1
                    Case Else
                        Return 3
                End Select
            Case Variable._MODE.TRANSFORMER
                Return 2
            Case Variable._MODE.ANALYZER
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Set AC level frequency.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetFreq(ByVal val As Double) As Boolean
        Dim BoolRtn As Boolean = False

        ' An unchanged frequency returns True without sending anything. The comparison is exact
        ' Double equality against the mirror that GetFreq fills.
        If Variable.freq <> val Then
            ' The format string sets how many decimals are sent. "F2", "F3" and "F0" are .NET
            ' fixed-point formats with two, three and zero decimals, so the ZC7_ models receive a
            ' whole number. For NONE no command is sent, yet Variable.CheckCommandErr is still
            ' consulted.
            Select Case Variable.Model
                Case Variable._MODEL.ZC_IM3570, Variable._MODEL.LC_IM3536
                    Communication.Send(":FREQ " & ValueToString(val, "F2"))
                Case Variable._MODEL.BT_IM3523, Variable._MODEL.ZC_IM3533, Variable._MODEL.ZC_IM353301, Variable._MODEL.ZC_IM3590
                    Communication.Send(":FREQ " & ValueToString(val, "F3"))
                Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                    Communication.Send(":FREQ " & ValueToString(val, "F0"))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                ' A successful change is followed by reading frequency, level type and range back,
                ' so the mirrors hold what the instrument reports after the change rather than the
                ' value passed in.
                GetFreq()
                GetLevel()
                GetRange()
            Else
                MessageBox.Show(My.Resources.ErrSetfreq, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            BoolRtn = True
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get AC level frequency.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFreq() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        Communication.SendAndReceive(":FREQ?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' StringToDouble reports its success through BoolVal, which is not checked. The
            ' converted value is stored whatever it is.
            Variable.freq = StringToDouble(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetfreq, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


        Return BoolRtn
    End Function

    ''' <summary>
    ''' Check AC level parameter.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckFreq(ByVal val As Double, ByVal model As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Checks only against fixed per-model bounds and sends nothing. model is a parameter, so a
        ' value can be checked for a model other than the active one. Both bounds are inclusive:
        ' for BT_IM3523, 40 and 200000 pass while 39.9 fails.
        Select Case model
            Case Variable._MODEL.ZC_IM3570
                If 4 <= val And val <= 5000000 Then BoolRtn = True
            Case Variable._MODEL.BT_IM3523
                If 40 <= val And val <= 200000 Then BoolRtn = True
            Case Variable._MODEL.LC_IM3536
                If 4 <= val And val <= 8000000 Then BoolRtn = True
            Case Variable._MODEL.ZC7_IM7580A
                If 1000000 <= val And val <= 300000000 Then BoolRtn = True
            Case Variable._MODEL.ZC7_IM7581
                If 100000 <= val And val <= 300000000 Then BoolRtn = True
            Case Variable._MODEL.ZC7_IM7583
                If 1000000 <= val And val <= 600000000 Then BoolRtn = True
            Case Variable._MODEL.ZC7_IM7585
                If 1000000 <= val And val <= 1300000000 Then BoolRtn = True
            Case Variable._MODEL.ZC7_IM7587
                If 1000000 <= val And val <= 3000000000 Then BoolRtn = True
            Case Else
                ' Every model not listed, NONE included, gets the 0.001 to 200000 range.
                If 0.001 <= val And val <= 200000 Then BoolRtn = True
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set AC level type.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLevel(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' val indexes levelStr_IM758X for ZC7_ models and levelStr otherwise. GetLevel maps
        ' indices 0, 1 and 2 back to VOLT, CVOLT and CCURR, so val uses that same numbering. An
        ' unchanged level returns True with no command.
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                If Variable.level <> val Then
                    Communication.Send(":LEV " & levelStr_IM758X(val))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLevel()
                    Else
                        MessageBox.Show(My.Resources.ErrSetac, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    BoolRtn = True
                End If
            Case Else
                If Variable.level <> val Then
                    Communication.Send(":LEV " & levelStr(val))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLevel()
                    Else
                        MessageBox.Show(My.Resources.ErrSetac, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    BoolRtn = True
                End If
        End Select


        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get AC level type.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLevel() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Communication.SendAndReceive(":LEV?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    ' A reply matching none of the three table entries leaves Variable.level as it
                    ' was, while the method still returns True.
                    Select Case val
                        Case levelStr_IM758X(0)
                            Variable.level = Variable._LEVEL.VOLT
                        Case levelStr_IM758X(1)
                            Variable.level = Variable._LEVEL.CVOLT
                        Case levelStr_IM758X(2)
                            Variable.level = Variable._LEVEL.CCURR
                        Case Else
                    End Select
                Else
                    MessageBox.Show(My.Resources.ErrGetac, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Case Else
                Communication.SendAndReceive(":LEV?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Select Case val
                        Case levelStr(0)
                            Variable.level = Variable._LEVEL.VOLT
                        Case levelStr(1)
                            Variable.level = Variable._LEVEL.CVOLT
                        Case levelStr(2)
                            Variable.level = Variable._LEVEL.CCURR
                        Case Else
                    End Select
                Else
                    MessageBox.Show(My.Resources.ErrGetac, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set DC level type.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLevel_dc(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' The DC level type is handled for ZC_IM3570 only. Any other model returns False with
        ' nothing sent and no message.
        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        If Variable.level_dc <> val Then
            ' Uses the AC levelStr table, so the DC level shares the VOLT, CVOLT and CCURR
            ' numbering that GetLevel_dc maps back.
            Communication.Send(":DCR:LEV " & levelStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetLevel_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            BoolRtn = True
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get DC level type.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLevel_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:LEV?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' A reply outside the three table entries leaves level_dc unchanged.
            Select Case val
                Case levelStr(0)
                    Variable.level_dc = Variable._LEVEL.VOLT
                Case levelStr(1)
                    Variable.level_dc = Variable._LEVEL.CVOLT
                Case levelStr(2)
                    Variable.level_dc = Variable._LEVEL.CCURR
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetdc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set AC level parameter.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLevelVal(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        ' Both the mirror compared and the command sent depend on the model and on Variable.level,
        ' which must already hold the intended level type. For ZC7_ models, VOLT maps to :LEV:POW
        ' against level_p, CVOLT to :LEV:VOLT against level_v and CCURR to :LEV:CURR against
        ' level_i. Other models use :LEV:VOLT, :LEV:CVOLT and :LEV:CCURR against level_v, level_cv
        ' and level_cc.
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Select Case Variable.level
                    Case Variable._LEVEL.VOLT
                        If Variable.level_p <> val Then
                            ' One decimal is sent for this value. CheckLevVal accepts -40.0 to
                            ' 7.0, or -40.0 to 1.0, for it on ZC7_ models, the only negative lower
                            ' bounds in that function.
                            Communication.Send(":LEV:POW " & ValueToString(val, "F1"))
                            BoolRtn = Variable.CheckCommandErr
                            If BoolRtn = True Then
                                GetLevelVal()
                            Else
                                MessageBox.Show(My.Resources.ErrSetacv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Else
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CVOLT
                        If Variable.level_v <> val Then
                            ' Four decimals are sent for the ZC7_ voltage level and six for the
                            ' current level below, while the other models send five for all three.
                            Communication.Send(":LEV:VOLT " & ValueToString(val, "F4"))
                            BoolRtn = Variable.CheckCommandErr
                            If BoolRtn = True Then
                                GetLevelVal()
                            Else
                                MessageBox.Show(My.Resources.ErrSetaccv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Else
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CCURR
                        If Variable.level_i <> val Then
                            Communication.Send(":LEV:CURR " & ValueToString(val, "F6"))
                            BoolRtn = Variable.CheckCommandErr
                            If BoolRtn = True Then
                                GetLevelVal()
                            Else
                                MessageBox.Show(My.Resources.ErrSetaccc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Else
                            BoolRtn = True
                        End If
                End Select
            Case Else
                ' A level type outside the three cases returns False with nothing sent.
                Select Case Variable.level
                    Case Variable._LEVEL.VOLT
                        If Variable.level_v <> val Then
                            Communication.Send(":LEV:VOLT " & ValueToString(val, "F5"))
                            BoolRtn = Variable.CheckCommandErr
                            If BoolRtn = True Then
                                GetLevelVal()
                            Else
                                MessageBox.Show(My.Resources.ErrSetacv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Else
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CVOLT
                        If Variable.level_cv <> val Then
                            Communication.Send(":LEV:CVOLT " & ValueToString(val, "F5"))
                            BoolRtn = Variable.CheckCommandErr
                            If BoolRtn = True Then
                                GetLevelVal()
                            Else
                                MessageBox.Show(My.Resources.ErrSetaccv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Else
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CCURR
                        If Variable.level_cc <> val Then
                            Communication.Send(":LEV:CCURR " & ValueToString(val, "F5"))
                            BoolRtn = Variable.CheckCommandErr
                            If BoolRtn = True Then
                                GetLevelVal()
                            Else
                                MessageBox.Show(My.Resources.ErrSetaccc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Else
                            BoolRtn = True
                        End If
                End Select
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get AC level parameter.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLevelVal() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        ' All three level values for the model are read whatever the active level type is, so one
        ' call refreshes every level mirror. ZC7_ models read POW, VOLT and CURR into level_p,
        ' level_v and level_i; the others read CVOLT, VOLT and CCURR into level_cv, level_v and
        ' level_cc. The return value reflects the last of the three queries.
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Communication.SendAndReceive(":LEV:POW?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.level_p = StringToSingle(val, BoolVal)
                Else
                    MessageBox.Show(My.Resources.ErrGetacv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive(":LEV:VOLT?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.level_v = StringToSingle(val, BoolVal)
                Else
                    MessageBox.Show(My.Resources.ErrGetaccv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive(":LEV:CURR?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.level_i = StringToSingle(val, BoolVal)
                Else
                    MessageBox.Show(My.Resources.ErrGetaccc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Case Else
                Communication.SendAndReceive(":LEV:CVOLT?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.level_cv = StringToSingle(val, BoolVal)
                Else
                    MessageBox.Show(My.Resources.ErrGetaccv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive(":LEV:VOLT?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.level_v = StringToSingle(val, BoolVal)
                Else
                    MessageBox.Show(My.Resources.ErrGetacv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Communication.SendAndReceive(":LEV:CCURR?", val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    Variable.level_cc = StringToSingle(val, BoolVal)
                Else
                    MessageBox.Show(My.Resources.ErrGetaccc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Check AC level parameter.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckLevVal(ByVal val As Double, ByVal lev As Integer, ByVal model As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' A local bounds check that sends nothing and is keyed on the model and lev arguments
        ' rather than the stored ones. A lev value outside the three cases returns False.
        Select Case model
            Case Variable._MODEL.LC_IM3536
                Select Case lev
                    Case Variable._LEVEL.VOLT
                        ' Bounds here are inclusive: 0.01 and 5.0 pass, 0.009 fails.
                        If 0.01 <= val And val <= 5.0 Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CVOLT
                        If 0.01 <= val And val <= 5.0 Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CCURR
                        If 0.00001 <= val And val <= 0.05 Then
                            BoolRtn = True
                        End If
                    Case Else
                End Select
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581
                Select Case lev
                    Case Variable._LEVEL.VOLT
                        ' IsInsideRange is given the lower and then the upper bound. The VOLT
                        ' lower bound -40.0 matches the ZC7_ meaning of VOLT, which SetLevelVal
                        ' sends as :LEV:POW.
                        If IsInsideRange(val, -40.0, 7.0) Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CVOLT
                        If IsInsideRange(val, 0.004, 1.001) Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CCURR
                        If IsInsideRange(val, 0.00009, 0.02002) Then
                            BoolRtn = True
                        End If
                    Case Else
                End Select
            Case Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Select Case lev
                    Case Variable._LEVEL.VOLT
                        ' These use the same lower bounds as the two models above, with tighter
                        ' upper bounds of 1.0, 0.502 and 0.01004.
                        If IsInsideRange(val, -40.0, 1.0) Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CVOLT
                        If IsInsideRange(val, 0.004, 0.502) Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CCURR
                        If IsInsideRange(val, 0.00009, 0.01004) Then
                            BoolRtn = True
                        End If
                    Case Else
                End Select
            Case Else
                Select Case lev
                    Case Variable._LEVEL.VOLT
                        ' Generic bounds, used for NONE and every model not listed: 0.005 to 5.0
                        ' for VOLT and CVOLT, and 0.00001 to 0.1 for CCURR.
                        If 0.005 <= val And val <= 5.0 Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CVOLT
                        If 0.005 <= val And val <= 5.0 Then
                            BoolRtn = True
                        End If
                    Case Variable._LEVEL.CCURR
                        If 0.00001 <= val And val <= 0.1 Then
                            BoolRtn = True
                        End If
                    Case Else
                End Select
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set DC level parameter.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLevelVal_dc(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        ' Handled for ZC_IM3570 only, like the other DC level methods.
        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        ' The branch follows level_dc, so when type and value change together SetLevel_dc must run
        ' first. A type outside the three cases returns False.
        Select Case Variable.level_dc
            Case Variable._LEVEL.VOLT
                If Variable.level_v_dc <> val Then
                    ' All three DC values are sent with five decimals, and GetLevelVal_dc then
                    ' refreshes all three together.
                    Communication.Send(":DCR:LEV:VOLT " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLevelVal_dc()
                    Else
                        MessageBox.Show(My.Resources.ErrSetdcv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    BoolRtn = True
                End If
            Case Variable._LEVEL.CVOLT
                If Variable.level_cv_dc <> val Then
                    Communication.Send(":DCR:LEV:CVOLT " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLevelVal_dc()
                    Else
                        MessageBox.Show(My.Resources.ErrSetdccv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    BoolRtn = True
                End If
            Case Variable._LEVEL.CCURR
                If Variable.level_cc_dc <> val Then
                    Communication.Send(":DCR:LEV:CCURR " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLevelVal_dc()
                    Else
                        MessageBox.Show(My.Resources.ErrSetdccc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    BoolRtn = True
                End If
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get DC level parameter.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLevelVal_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        ' Reads all three DC level values regardless of level_dc. The return value comes from the
        ' CCURR query, the last one.
        Communication.SendAndReceive(":DCR:LEV:VOLT?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.level_v_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdcv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Communication.SendAndReceive(":DCR:LEV:CVOLT?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.level_cv_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdccv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Communication.SendAndReceive(":DCR:LEV:CCURR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.level_cc_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdccc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get initial value of DC voltage
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetInitVVal_dc() As Single
        Dim rtnVal As Single
        Select Case Variable.Model
            Case Variable._MODEL.ZC_IM3570
                rtnVal = 1.0
            Case Else
                rtnVal = 2.0
        End Select

        Return rtnVal
    End Function

    ''' <summary>
    ''' Set on/off of limit(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLimit(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' The ZC7_ models return False at once. For the others, an unchanged value also returns
        ' False, because BoolRtn keeps its initial value when nothing is sent. Only a successful
        ' send returns True.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.limit <> val Then
            Communication.Send(":LIM " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetLimit()
            Else
                MessageBox.Show(My.Resources.ErrSetaclimit, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of limit(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLimit() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":LIM?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' onoffStr(0) maps to OFF and onoffStr(1) to ON. Any other reply leaves the mirror
            ' unchanged.
            Select Case val
                Case onoffStr(0)
                    Variable.limit = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.limit = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetaclimit, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of limit(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLimit_dc(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' ZC_IM3570 only. As with SetLimit, an unchanged value returns False.
        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        If Variable.limit_dc <> val Then
            Communication.Send(":DCR:LIM " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetLimit_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdclimit, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of limit(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLimit_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:LIM?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.limit_dc = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.limit_dc = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetdclimit, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set limit of AC for all level type
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLimitVal(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' The kind of limit follows the level type. VOLT and CVOLT levels take a current limit
        ' compared with limit_i, while a CCURR level takes a voltage limit compared with limit_v.
        ' For example, with level CCURR, val 5.0 and limit_v 5.0, nothing is sent and False is
        ' returned.
        Select Case Variable.level
            Case Variable._LEVEL.VOLT
                If Variable.limit_i <> val Then
                    Communication.Send(":LIM:CURR " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLimitVal()
                    Else
                        MessageBox.Show(My.Resources.ErrSetaclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Case Variable._LEVEL.CVOLT
                If Variable.limit_i <> val Then
                    Communication.Send(":LIM:CURR " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLimitVal()
                    Else
                        MessageBox.Show(My.Resources.ErrSetaclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Case Variable._LEVEL.CCURR
                If Variable.limit_v <> val Then
                    Communication.Send(":LIM:VOLT " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLimitVal()
                    Else
                        MessageBox.Show(My.Resources.ErrSetaclimitv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get limit of AC for all level type
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLimitVal() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' Both the current and the voltage limit are read whatever the level type, so one call
        ' refreshes limit_i and limit_v. The result reflects the final :LIM:VOLT? query.
        Communication.SendAndReceive(":LIM:CURR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.limit_i = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetaclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Communication.SendAndReceive(":LIM:CURR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.limit_i = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetaclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Communication.SendAndReceive(":LIM:VOLT?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.limit_v = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetaclimitv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set limit of DC for all level type
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLimitVal_dc(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        ' Same level-to-limit pairing as SetLimitVal, applied to level_dc and the _dc limit
        ' mirrors.
        Select Case Variable.level_dc
            Case Variable._LEVEL.VOLT
                If Variable.limit_i_dc <> val Then
                    Communication.Send(":DCR:LIM:CURR " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLimitVal_dc()
                    Else
                        MessageBox.Show(My.Resources.ErrSetdclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Case Variable._LEVEL.CVOLT
                If Variable.limit_i_dc <> val Then
                    Communication.Send(":DCR:LIM:CURR " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLimitVal_dc()
                    Else
                        MessageBox.Show(My.Resources.ErrSetdclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Case Variable._LEVEL.CCURR
                If Variable.limit_v_dc <> val Then
                    Communication.Send(":DCR:LIM:VOLT " & ValueToString(val, "F5"))
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        GetLimitVal_dc()
                    Else
                        MessageBox.Show(My.Resources.ErrSetdclimitv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
        End Select

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get limit of DC for all level type
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLimitVal_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        ' Fills limit_i_dc and limit_v_dc. The return value comes from the last query.
        Communication.SendAndReceive(":DCR:LIM:CURR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.limit_i_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Communication.SendAndReceive(":DCR:LIM:CURR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.limit_i_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdclimitcc, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Communication.SendAndReceive(":DCR:LIM:VOLT?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.limit_v_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdclimitv, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of auto range(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetRangeAuto(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Auto range is handled only outside the ZC7_ group; those models return False without
        ' sending. An unchanged value also returns False.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.range_auto <> val Then
            Communication.Send(":RANG:AUTO " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetRangeAuto()
            Else
                MessageBox.Show(My.Resources.ErrSetacautorange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of auto range(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRangeAuto() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":RANG:AUTO?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.range_auto = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.range_auto = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetacautorange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of auto range(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetRangeAuto_dc(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Unlike the DC level and limit methods, the DC auto-range pair is gated only against the
        ' ZC7_ models. It therefore also runs for NONE and for the other ZC_, BT_ and LC_ models.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.range_auto_dc <> val Then
            Communication.Send(":DCR:RANG:AUTO " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetRangeAuto_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdcautorange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of auto range(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRangeAuto_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:RANG:AUTO?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.range_auto_dc = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.range_auto_dc = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetdcautorange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set range(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetRange(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' There is no unchanged-value check, so every call sends the command. val indexes rangecmd
        ' with the same zero-based numbering that GetRange stores.
        Communication.Send(":RANG " & rangecmd(val))
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' After a range change, both the range and the AC level values are read back.
            GetRange()
            GetLevelVal()
        Else
            MessageBox.Show(My.Resources.ErrSetacrange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get range(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRange() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":RANG?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' The reply is one higher than the stored index. A reply of 4 becomes range 3, the
            ' default GetInitRange gives the non-ZC7_ models.
            Variable.range = StringToInteger(val, BoolVal) - 1
        Else
            MessageBox.Show(My.Resources.ErrGetacrange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set range(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetRange_dc(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' Same zero-based rangecmd indexing as SetRange, sent on the DC side. The DC level values
        ' are re-read afterwards.
        Communication.Send(":DCR:RANG " & rangecmd(val))
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            GetRange_dc()
            GetLevelVal_dc()
        Else
            MessageBox.Show(My.Resources.ErrSetdcrange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get range(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRange_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:RANG?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' Subtracts one in the same way as GetRange, so range_dc is also zero-based.
            Variable.range_dc = StringToInteger(val, BoolVal) - 1
        Else
            MessageBox.Show(My.Resources.ErrGetdcrange, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get initial value of range
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetInitRange() As Integer
        ' ZC7_ models get index 0. Both remaining branches return 3, so every other model, NONE
        ' included, starts at 3.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return 0
        End If

        Dim rtnVal As Integer
        Select Case Variable.Model
            Case Variable._MODEL.ZC_IM3570
                rtnVal = 3
            Case Else
                rtnVal = 3
        End Select

        Return rtnVal
    End Function

    ''' <summary>
    ''' Get range string.
    ''' </summary>
    ''' <param name="no"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRangeStr(ByVal no As Integer) As String
        ' ZC7_ models get an empty string. Otherwise aplilang picks the _JP or _US tables,
        ' ZC_IM3570 has its own table, and all other models share the _IM3523S tables. no indexes
        ' them with the same zero-based numbering as Variable.range.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return ""
        End If

        Select Case aplilang
            Case "ja-JP"
                Select Case Variable.Model
                    Case Variable._MODEL.ZC_IM3570
                        Return rangeStr_JP_IM3570(no)
                    Case Else
                        Return rangeStr_JP_IM3523S(no)
                End Select
            Case Else
                Select Case Variable.Model
                    Case Variable._MODEL.ZC_IM3570
                        Return rangeStr_US_IM3570(no)
                    Case Else
                        Return rangeStr_US_IM3523S(no)
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Get all range string.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllRangeStr() As String()
        ' Returns Nothing rather than an empty array for ZC7_ models, so a caller that enumerates
        ' the result must test for Nothing first.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return Nothing
        End If

        Select Case aplilang
            Case "ja-JP"
                Select Case Variable.Model
                    Case Variable._MODEL.ZC_IM3570
                        Return rangeStr_JP_IM3570
                    Case Else
                        Return rangeStr_JP_IM3523S
                End Select
            Case Else
                Select Case Variable.Model
                    Case Variable._MODEL.ZC_IM3570
                        Return rangeStr_US_IM3570
                    Case Else
                        Return rangeStr_US_IM3523S
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Get all range string.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllRangeStr2(ByVal m As Integer) As String()
        ' Same selection as GetAllRangeStr, but keyed on the model argument m instead of
        ' Variable.Model, so the labels for a model can be obtained whether or not it is the
        ' active one.
        If m = Variable._MODEL.ZC7_IM7580A Or m = Variable._MODEL.ZC7_IM7581 Or m = Variable._MODEL.ZC7_IM7583 Or m = Variable._MODEL.ZC7_IM7585 Or m = Variable._MODEL.ZC7_IM7587 Then
            Return Nothing
        End If

        Select Case aplilang
            Case "ja-JP"
                Select Case m
                    Case Variable._MODEL.ZC_IM3570
                        Return rangeStr_JP_IM3570
                    Case Else
                        Return rangeStr_JP_IM3523S
                End Select
            Case Else
                Select Case m
                    Case Variable._MODEL.ZC_IM3570
                        Return rangeStr_US_IM3570
                    Case Else
                        Return rangeStr_US_IM3523S
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Set on/off of low impedance mode.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLowZ(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' BT_IM3523 and the ZC7_ models return False at once. An unchanged value also returns
        ' False. After a successful change, both lo0 and the AC level values are read back.
        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.lo0 <> val Then
            Communication.Send(":RANG:LOWZ " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetLowZ()
                GetLevelVal()
            Else
                MessageBox.Show(My.Resources.ErrSetaclowz, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of low impedance mode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLowZ() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":RANG:LOWZ?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.lo0 = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.lo0 = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetaclowz, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of low impedance mode.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLowZ_dc(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' Same gating as SetLowZ. Success re-reads lo0_dc and the DC level values.
        If Variable.lo0_dc <> val Then
            Communication.Send(":DCR:RANG:LOWZ " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetLowZ_dc()
                GetLevelVal_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdclowz, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of low impedance mode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLowZ_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:RANG:LOWZ?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.lo0_dc = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.lo0_dc = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetdclowz, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set measurement speed(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSpeed(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' There is no model gate here. BT_IM3523 sends the value through the :RANG:SYNC form with
        ' ALL as its first argument, while other models use :SPEE. speedStr indices 0 to 3 are
        ' FAST, MED, SLOW and SLOWEST, as GetSpeed maps them back.
        If Variable.speed <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.BT_IM3523
                    Communication.Send(":RANG:SYNC:SPEE ALL, " & speedStr(val))
                Case Else
                    Communication.Send(":SPEE " & speedStr(val))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetSpeed()
            Else
                MessageBox.Show(My.Resources.ErrSetacspeed, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get measurement speed(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSpeed() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        ' For BT_IM3523 the query names a range through rangecmd(Variable.range), so
        ' Variable.range must be current before this runs. The Sync methods call GetRange earlier
        ' in their sequence.
        Select Case Variable.Model
            Case Variable._MODEL.BT_IM3523
                Communication.SendAndReceive(":RANG:SYNC:SPEE? " & rangecmd(Variable.range), val, TimeoutDefault, True)
            Case Else
                Communication.SendAndReceive(":SPEE?", val, TimeoutDefault, True)
        End Select
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case speedStr(0)
                    Variable.speed = Variable._SPEED.FAST
                Case speedStr(1)
                    Variable.speed = Variable._SPEED.MED
                Case speedStr(2)
                    Variable.speed = Variable._SPEED.SLOW
                Case speedStr(3)
                    Variable.speed = Variable._SPEED.SLOWEST
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetacspeed, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set measurement speed(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSpeed_dc(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' The ZC7_ models return False. BT_IM3523 uses the ALL form on the DC side, as SetSpeed
        ' does.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.speed_dc <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.BT_IM3523
                    Communication.Send(":DCR:RANG:SYNC:SPEE ALL, " & speedStr(val))
                Case Else
                    Communication.Send(":DCR:SPEE " & speedStr(val))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetSpeed_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdcspeed, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get measurement speed(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSpeed_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If


        Select Case Variable.Model
            Case Variable._MODEL.BT_IM3523
                ' The BT_IM3523 query uses Variable.range_dc, which SyncLCRset refreshes through
                ' GetRange_dc before calling this method.
                Communication.SendAndReceive(":DCR:RANG:SYNC:SPEE? " & rangecmd(Variable.range_dc), val, TimeoutDefault, True)
            Case Else
                Communication.SendAndReceive(":DCR:SPEE?", val, TimeoutDefault, True)
        End Select
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case speedStr(0)
                    Variable.speed_dc = Variable._SPEED.FAST
                Case speedStr(1)
                    Variable.speed_dc = Variable._SPEED.MED
                Case speedStr(2)
                    Variable.speed_dc = Variable._SPEED.SLOW
                Case speedStr(3)
                    Variable.speed_dc = Variable._SPEED.SLOWEST
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetdcspeed, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of trigger mode(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTrig(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' trigStr(0) is the INT text and trigStr(1) the EXT text, as GetTrig maps them back. An
        ' unchanged value returns False.
        If Variable.trig <> val Then
            Communication.Send(":TRIG " & trigStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetTrig()
            Else
                MessageBox.Show(My.Resources.ErrSettrig, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of trigger mode(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrig() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        Communication.SendAndReceive(":TRIG?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case trigStr(0)
                    Variable.trig = Variable._TRIG.INT
                Case trigStr(1)
                    Variable.trig = Variable._TRIG.EXT
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGettrig, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set average number(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetAveNum(ByVal val As Decimal) As Boolean
        Dim BoolRtn As Boolean = False

        ' The stored count widens to Decimal, so it compares exactly with the Decimal argument.
        ' The count is sent with no decimals.
        If Variable.ave_num <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.BT_IM3523
                    ' BT_IM3523 sends the count with ALL as the first argument, while other models
                    ' send it after :AVER.
                    Communication.Send(":RANG:SYNC:AVER ALL, " & ValueToString(val, "F0"))
                Case Else
                    Communication.Send(":AVER " & ValueToString(val, "F0"))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetAveNum()
            Else
                MessageBox.Show(My.Resources.ErrSetacaverage, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get average number(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAveNum() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        Select Case Variable.Model
            Case Variable._MODEL.BT_IM3523
                ' BT_IM3523 reads the count for the current range, so Variable.range must be up to
                ' date.
                Communication.SendAndReceive(":RANG:SYNC:AVER? " & rangecmd(Variable.range), val, TimeoutDefault, True)
            Case Else
                Communication.SendAndReceive(":AVER?", val, TimeoutDefault, True)
        End Select
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' A reply equal to onoffStr(0) means averaging is off and is stored as a count of 1.
            ' Any other reply is converted to an integer, so a reply of 16 stores 16.
            If val = onoffStr(0) Then
                Variable.ave_num = 1
            Else
                Variable.ave_num = StringToInteger(val, BoolVal)
            End If
        Else
            MessageBox.Show(My.Resources.ErrGetacaverage, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set average number(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetAveNum_dc(ByVal val As Decimal) As Boolean
        Dim BoolRtn As Boolean = False

        ' The ZC7_ models return False. The rest follow the AC pattern on the DC side.
        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.ave_num_dc <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.BT_IM3523
                    Communication.Send(":DCR:RANG:SYNC:AVER ALL, " & ValueToString(val, "F0"))
                Case Else
                    Communication.Send(":DCR:AVER " & ValueToString(val, "F0"))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetAveNum_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdcaverage, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get average number(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAveNum_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Select Case Variable.Model
            Case Variable._MODEL.BT_IM3523
                Communication.SendAndReceive(":DCR:RANG:SYNC:AVER? " & rangecmd(Variable.range_dc), val, TimeoutDefault, True)
            Case Else
                Communication.SendAndReceive(":DCR:AVER?", val, TimeoutDefault, True)
        End Select
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' The off text again becomes a count of 1, matching the AC getter.
            If val = onoffStr(0) Then
                Variable.ave_num_dc = 1
            Else
                Variable.ave_num_dc = StringToInteger(val, BoolVal)
            End If
        Else
            MessageBox.Show(My.Resources.ErrGetdcaverage, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set trigger delay time(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTrigDelayTime(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        ' Compared as Single against the mirror and sent with five decimals. BT_IM3523 uses the
        ' ALL form.
        If Variable.trig_delay_time <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.BT_IM3523
                    Communication.Send(":RANG:SYNC:TRIG:DEL ALL, " & ValueToString(val, "F5"))
                Case Else
                    Communication.Send(":TRIG:DEL " & ValueToString(val, "F5"))
            End Select

            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetTrigDelayTime()
            Else
                MessageBox.Show(My.Resources.ErrSetactrigdelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get trigger delay time(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrigDelayTime() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        Select Case Variable.Model
            Case Variable._MODEL.BT_IM3523
                ' BT_IM3523 queries the delay for the range given by rangecmd(Variable.range).
                Communication.SendAndReceive(":RANG:SYNC:TRIG:DEL? " & rangecmd(Variable.range), val, TimeoutDefault, True)
            Case Else
                Communication.SendAndReceive(":TRIG:DEL?", val, TimeoutDefault, True)
        End Select
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.trig_delay_time = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetactrigdelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set trigger delay time(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTrigDelayTime_dc(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        ' The DC trigger delay is handled for ZC_IM3570 only. Other models return False with
        ' nothing sent.
        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        If Variable.trig_delay_time_dc <> val Then
            Communication.Send(":DCR:DEL " & ValueToString(val, "F5"))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetTrigDelayTime_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdctrigdelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get trigger delay time(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrigDelayTime_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model <> Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:DEL?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.trig_delay_time_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdctrigdelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of trigger sync(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTrigSync(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' ZC_IM3570 is the one model excluded here. Every other model, NONE included, proceeds,
        ' and BT_IM3523 uses the ALL form.
        If Variable.Model = Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        If Variable.trig_sync <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.BT_IM3523
                    Communication.Send(":RANG:SYNC:SSO ALL, " & onoffStr(val))
                Case Else
                    Communication.Send(":SSO " & onoffStr(val))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetTrigSync()
            Else
                MessageBox.Show(My.Resources.ErrSetAcTrigSync, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of trigger sync(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrigSync() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        Select Case Variable.Model
            Case Variable._MODEL.BT_IM3523
                ' BT_IM3523 again queries per range, using Variable.range.
                Communication.SendAndReceive(":RANG:SYNC:SSO? " & rangecmd(Variable.range), val, TimeoutDefault, True)
            Case Else
                Communication.SendAndReceive(":SSO?", val, TimeoutDefault, True)
        End Select
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.trig_sync = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.trig_sync = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetAcTrigSync, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set trigger sync wait time(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTrigSyncTime(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        ' The wait time is sent with five decimals and compared as Single against trig_sync_time.
        ' An unchanged value returns False.
        If Variable.trig_sync_time <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.BT_IM3523
                    Communication.Send(":RANG:SYNC:SSO:WAIT ALL, " & ValueToString(val, "F5"))
                Case Else
                    Communication.Send(":SSO:WAIT " & ValueToString(val, "F5"))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetTrigSyncTime()
            Else
                MessageBox.Show(My.Resources.ErrSetAcTrigSync, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get trigger sync wait time(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrigSyncTime() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.ZC_IM3570 Then
            Return False
        End If

        Select Case Variable.Model
            Case Variable._MODEL.BT_IM3523
                Communication.SendAndReceive(":RANG:SYNC:SSO:WAIT? " & rangecmd(Variable.range), val, TimeoutDefault, True)
            Case Else
                Communication.SendAndReceive(":SSO:WAIT?", val, TimeoutDefault, True)
        End Select
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.trig_sync_time = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetAcTrigSync, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of DC bias(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetDcBias(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' BT_IM3523 and the ZC7_ models return False. An unchanged value also returns False.
        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.dc_bias <> val Then
            Communication.Send("DCB " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetDcBias()
            Else
                MessageBox.Show(My.Resources.ErrSetdcbias, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of DC bias(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDcBias() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive("DCB?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.dc_bias = Variable._ONOFF.OFF
                Case onoffStr(1)
                    Variable.dc_bias = Variable._ONOFF.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetdcbias, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set level of DC bias(AC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetDcBiasLevel(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' Five decimals are sent, and dc_bias_level is compared as Single.
        If Variable.dc_bias_level <> val Then
            Communication.Send("DCB:LEV " & ValueToString(val, "F5"))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetDcBiasLevel()
            Else
                MessageBox.Show(My.Resources.ErrSetdcbiaslevel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get level of DC bias(AC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDcBiasLevel() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive("DCB:LEV?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.dc_bias_level = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetdcbiaslevel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set on/off of auto offset(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetDCAdj_dc(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Runs only for ZC_IM3570 and LC_IM3536. The mirror meas_offset_dc uses the _OFFON
        ' enumeration, which GetDCAdj_dc fills from onoffStr(0) and onoffStr(1).
        If Variable.Model <> Variable._MODEL.ZC_IM3570 And Variable.Model <> Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        If Variable.meas_offset_dc <> val Then
            Communication.Send(":DCR:ADJ " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetDCAdj_dc()
            Else
                MessageBox.Show(My.Resources.ErrSetdcadjust, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get on/off of auto offset(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDCAdj_dc() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model <> Variable._MODEL.ZC_IM3570 And Variable.Model <> Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:ADJ?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.meas_offset_dc = Variable._OFFON.OFF
                Case onoffStr(1)
                    Variable.meas_offset_dc = Variable._OFFON.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetdcadjust, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set DC bias delay time(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetDcDelay(ByVal val As String) As Boolean
        Dim BoolRtn As Boolean = False
        Dim boolval As Boolean

        ' ZC_IM3570 and the ZC7_ models are excluded. val is text: it is converted with
        ' StringToSingle only to compare with the mirror, and the original text is sent unchanged,
        ' so what the caller passes reaches the instrument verbatim.
        If Variable.Model = Variable._MODEL.ZC_IM3570 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' The conversion's success flag lands in boolval and is not checked.
        If Variable.dc_delay_time_dc <> StringToSingle(val, boolval) Then
            Communication.Send(":DCR:DCD " & val)
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetDcDelay()
            Else
                MessageBox.Show(My.Resources.ErrSetDcDelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get DC bias delay time(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDcDelay() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.ZC_IM3570 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:DCD?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.dc_delay_time_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetDcDelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set AC level delay time(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetAdjDelay(ByVal val As String) As Boolean
        Dim BoolRtn As Boolean = False
        Dim boolval As Boolean

        If Variable.Model = Variable._MODEL.ZC_IM3570 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' Same handling as SetDcDelay: the text is parsed to compare and then sent verbatim, here
        ' for adj_delay_time_dc.
        If Variable.adj_delay_time_dc <> StringToSingle(val, boolval) Then
            Communication.Send(":DCR:ADJD " & val)
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetAdjDelay()
            Else
                MessageBox.Show(My.Resources.ErrSetAdjDelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get AC level delay time(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAdjDelay() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.ZC_IM3570 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:ADJD?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.adj_delay_time_dc = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetAdjDelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function
    ''' <summary>
    ''' Set line frequency(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetLineFreq(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.ZC_IM3570 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' LineFreqCmdStr(0) corresponds to FIFTY and LineFreqCmdStr(1) to SIXTY, as GetLineFreq
        ' maps them, so val uses that numbering.
        If Variable.line_freq_dc <> val Then
            Communication.Send(":DCR:LFR " & LineFreqCmdStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetLineFreq()
            Else
                MessageBox.Show(My.Resources.ErrSetLineFreq, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get line frequency(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLineFreq() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.ZC_IM3570 Or Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:LFR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case LineFreqCmdStr(0)
                    Variable.line_freq_dc = Variable._LINEFREQ_DC.FIFTY
                Case LineFreqCmdStr(1)
                    Variable.line_freq_dc = Variable._LINEFREQ_DC.SIXTY
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetLineFreq, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set temperature coefficient evaluation value function(DC level)
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTempAdj(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Every model in this list returns False. The models that proceed include ZC_IM3533,
        ' ZC_IM353301, ZC_IM3590 and NONE. temp_dc uses the _OFFON enumeration.
        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.LC_IM3536 Or Variable.Model = Variable._MODEL.ZC_IM3570 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.temp_dc <> val Then
            Communication.Send(":DCR:TCOR " & onoffStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetTempAdj()
            Else
                MessageBox.Show(My.Resources.ErrSetTempAdj, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get temperature coefficient evaluation value function(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTempAdj() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.LC_IM3536 Or Variable.Model = Variable._MODEL.ZC_IM3570 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:TCOR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case onoffStr(0)
                    Variable.temp_dc = Variable._OFFON.OFF
                Case onoffStr(1)
                    Variable.temp_dc = Variable._OFFON.ON
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetTempAdj, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set temperature coefficient parameters(DC level)
    ''' </summary>
    ''' <param name="base"></param>
    ''' <param name="coe"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetTempPara(ByVal base As String, ByVal coe As String) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.LC_IM3536 Or Variable.Model = Variable._MODEL.ZC_IM3570 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' base and coe are sent as given, joined by a comma, with no unchanged check. The
        ' read-back then replaces both mirrors.
        Communication.Send(":DCR:TCOR:PAR " & base & "," & coe)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            GetTempPara()
        Else
            MessageBox.Show(My.Resources.ErrSetTempPara, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get temperature coefficient parameters(DC level)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTempPara() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim strArray As String()
        Dim BoolVal As Boolean

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.LC_IM3536 Or Variable.Model = Variable._MODEL.ZC_IM3570 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":DCR:TCOR:PAR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' The reply needs at least two comma-separated fields. The first becomes temp_base_dc
            ' as a Single and the second temp_coe_dc as an Integer, so a reply of 20.0,3930 would
            ' reproduce the InitDcrSetup defaults.
            strArray = val.Split(",")
            Variable.temp_base_dc = StringToSingle(strArray(0), BoolVal)
            Variable.temp_coe_dc = StringToInteger(strArray(1), BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetTempPara, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set measurement validity.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetMeasVal(ByVal val As String) As Boolean
        Dim BoolRtn As Boolean = False

        ' val is sent verbatim, and the mirror is refreshed from the instrument's reply rather
        ' than from val.
        Communication.Send(":MEAS:VAL " & val)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            GetMeasVal()
        Else
            MessageBox.Show(My.Resources.ErrSetmeasvalid, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get measurement validity.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMeasVal() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        Communication.SendAndReceive(":MEAS:VAL?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' MeasureValid keeps the raw reply text; no decoding happens here.
            Variable.MeasureValid = val
        Else
            MessageBox.Show(My.Resources.ErrGetmeasvalid, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set main source.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSource(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Only ZC_IM3570, ZC_IM3590 and the ZC7_ models have a selectable main source here. All
        ' others return False.
        If Variable.Model <> Variable._MODEL.ZC_IM3570 And Variable.Model <> Variable._MODEL.ZC_IM3590 And Variable.Model <> Variable._MODEL.ZC7_IM7580A And _
           Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And Variable.Model <> Variable._MODEL.ZC7_IM7585 And _
           Variable.Model <> Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' main_source holds a _SWEEPMAIN_IM758X value for ZC7_ models and a _SWEEPMAIN value
        ' otherwise, so val must use the numbering of the table chosen below. An unchanged value
        ' returns False.
        If Variable.Sweep.main_source <> val Then
            Select Case Variable.Model
                Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                    Communication.Send(":SWE:MAIN:SOUR " & sweepmainStr_IM758X(val))
                Case Else
                    Communication.Send(":SWE:MAIN:SOUR " & sweepmainStr(val))
            End Select
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetSource()
            Else
                MessageBox.Show(My.Resources.ErrSetsweepmainsource, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get main source.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSource() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model <> Variable._MODEL.ZC_IM3570 And Variable.Model <> Variable._MODEL.ZC_IM3590 And Variable.Model <> Variable._MODEL.ZC7_IM7580A And _
           Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And Variable.Model <> Variable._MODEL.ZC7_IM7585 And _
           Variable.Model <> Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":SWE:MAIN:SOUR?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' The reply is decoded with the table that matches the model, and a reply not in that
            ' table leaves main_source unchanged. For ZC7_ models, main_source also selects the
            ' Sweep_IM758X record that the sweep-point methods fill.
            Select Case Variable.Model
                Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                    Select Case val
                        Case sweepmainStr_IM758X(0)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN_IM758X.FREQ
                        Case sweepmainStr_IM758X(1)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN_IM758X.TRAN
                        Case sweepmainStr_IM758X(2)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN_IM758X.VOLT
                        Case sweepmainStr_IM758X(3)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN_IM758X.CURR
                        Case Else
                    End Select
                Case Else
                    Select Case val
                        Case sweepmainStr(0)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN.FREQ
                        Case sweepmainStr(1)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN.ZTD
                        Case sweepmainStr(2)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN.ZTR
                        Case sweepmainStr(3)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN.ZTL
                        Case sweepmainStr(4)
                            Variable.Sweep.main_source = Variable._SWEEPMAIN.BUFF
                        Case Else
                    End Select
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetsweepmainsource, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get all main source str.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSourceAllStr() As String()
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                Return sweepmainStr_IM758X
            Case Variable._MODEL.ZC_IM3570
                Return sweepmainStr_IM3570
            Case Else
                Return sweepmainStr
        End Select
    End Function

    ''' <summary>
    ''' Set sweep draw mode.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetDraw(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Excluded: BT_IM3523, ZC_IM3533, LC_IM3536 and the ZC7_ models. sweepdrawStr(0) is the
        ' CONT text and sweepdrawStr(1) the STEP text, as GetDraw maps them.
        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.Sweep.draw <> val Then
            Communication.Send(":SWE:DRAW " & sweepdrawStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetDraw()
            Else
                MessageBox.Show(My.Resources.ErrSetsweepdraw, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get sweep draw mode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDraw() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7580A Or Variable.Model = Variable._MODEL.ZC7_IM7581 Or Variable.Model = Variable._MODEL.ZC7_IM7583 Or _
           Variable.Model = Variable._MODEL.ZC7_IM7585 Or Variable.Model = Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":SWE:DRAW?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Select Case val
                Case sweepdrawStr(1)
                    Variable.Sweep.draw = Variable._SWEEPDRAW.STEP
                Case sweepdrawStr(0)
                    Variable.Sweep.draw = Variable._SWEEPDRAW.CONT
                Case Else
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetsweepdraw, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set point delay time.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetPointDelayTime(ByVal val As Single) As Boolean
        Dim BoolRtn As Boolean = False

        ' These three models return False here, the same exclusion made by SetSweepPoint,
        ' GetSweepPoint, SetSweepTrig and GetSweepTrig.
        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        ' In LIST set mode nothing is sent and True is returned. Otherwise an unchanged value
        ' returns False, and a changed one is sent with five decimals.
        If Variable.Sweep.sweep_set_mode <> Variable._SWEEPSET.LIST Then
            If Variable.Sweep.delay_time <> val Then
                Communication.Send("SWE:PDEL " & ValueToString(val, "F5"))
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    GetPointDelayTime()
                Else
                    MessageBox.Show(My.Resources.ErrSetsweeppointdelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Else
            BoolRtn = True
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get point delay time.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPointDelayTime() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        Communication.SendAndReceive("SWE:PDEL?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            Variable.Sweep.delay_time = StringToSingle(val, BoolVal)
        Else
            MessageBox.Show(My.Resources.ErrGetsweeppointdelay, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set sweep point.
    ''' </summary>
    ''' <param name="mode"></param>
    ''' <param name="val1"></param>
    ''' <param name="val2"></param>
    ''' <param name="num"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSweepPoint(ByVal mode As Integer, ByVal val1 As Double, ByVal val2 As Double, ByVal num As Integer, ByVal scale As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        ' mode picks the command and the meaning of val1 and val2. STEP sends start, stop, point
        ' count and the log_linStr text for scale. CENT sends center and span. INTER sends the two
        ' values to :LIST:STAR:STEP, and LIST sends them to :LIST:INT. Both values use six
        ' decimals and num the "D" format. An unmatched mode sends nothing but still reaches the
        ' error check below.
        Select Case mode
            Case Variable._SWEEPSET.STEP
                Communication.Send(":LIST:STAR:STOP " & ValueToString(val1, "F6") & "," & ValueToString(val2, "F6") & "," & ValueToString(num, "D") & "," & log_linStr(scale))
            Case Variable._SWEEPSET.CENT
                Communication.Send(":LIST:CENT " & ValueToString(val1, "F6") & "," & ValueToString(val2, "F6") & "," & ValueToString(num, "D"))
            Case Variable._SWEEPSET.INTER
                Communication.Send(":LIST:STAR:STEP " & ValueToString(val1, "F6") & "," & ValueToString(val2, "F6") & "," & ValueToString(num, "D"))
            Case Variable._SWEEPSET.LIST
                Communication.Send(":LIST:INT " & ValueToString(val1, "F6") & "," & ValueToString(val2, "F6") & "," & ValueToString(num, "D"))
            Case Else
        End Select

        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' sweep_set_mode is recorded only on success. GetSweepPoint never sets it, so this
            ' assignment and SyncANAset are the places that keep it current.
            Variable.Sweep.sweep_set_mode = mode

            GetSweepPoint()

            ' This runs after GetSweepPoint because the read-back overwrites sweep1_scale from
            ' :GRAP:SCAL?. Writing scale last makes the caller's argument the stored value for
            ' ZC7_ models.
            Select Case Variable.Model
                Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                    Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep1_scale = scale
            End Select
        Else
            MessageBox.Show(My.Resources.ErrSetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get sweep point.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSweepPoint() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim strArray As String()
        Dim BoolVal As Boolean

        ' Fills the four point forms in turn: start/stop, center/span, start/step and
        ' point/interval. For ZC7_ models each form lands in Sweep_IM758X(main_source), so
        ' GetSource must have run first. Other models use Variable.Sweep.
        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        Communication.SendAndReceive(":LIST:STAR:STOP?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' Fields are positional: 0 is start, 1 is stop and 2 is the point count. Other models
            ' also carry the scale in field 3, while ZC7_ models ask :GRAP:SCAL? separately.
            ' log_linStr(1) means LIN and log_linStr(0) means LOG. A reply of 1000, 100000, 201
            ' and the log_linStr(0) text gives start 1000, stop 100000, 201 points and LOG.
            strArray = val.Split(",")
            Select Case Variable.Model
                Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                    Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep1_start = StringToDouble(strArray(0), BoolVal)
                    Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep1_stop = StringToDouble(strArray(1), BoolVal)
                    Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num = StringToInteger(strArray(2), BoolVal)
                    Communication.SendAndReceive(":GRAP:SCAL?", val, TimeoutDefault, True)
                    BoolRtn = Variable.CheckCommandErr
                    If BoolRtn = True Then
                        Select Case val
                            Case log_linStr(1)
                                Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep1_scale = Variable._GRAPHSCALE.LIN
                            Case log_linStr(0)
                                Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep1_scale = Variable._GRAPHSCALE.LOG
                        End Select
                    Else
                        MessageBox.Show(My.Resources.ErrGetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Case Else
                    Variable.Sweep.sweep1_start = StringToDouble(strArray(0), BoolVal)
                    Variable.Sweep.sweep1_stop = StringToDouble(strArray(1), BoolVal)
                    Variable.Sweep.sweep_num = StringToInteger(strArray(2), BoolVal)
                    Select Case strArray(3)
                        Case log_linStr(1)
                            Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LIN
                        Case log_linStr(0)
                            Variable.Sweep.sweep1_scale = Variable._GRAPHSCALE.LOG
                    End Select
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' ZC_IM353301 stops after the start/stop form, leaving its center, step and interval
        ' fields untouched.
        If Variable.Model = Variable._MODEL.ZC_IM353301 Then
            Return BoolRtn
        End If

        ' And binds tighter than Or in VB. This block therefore runs for every model outside the
        ' ZC7_ group, and for ZC7_ models only when main_source equals _SWEEPMAIN.FREQ or
        ' _SWEEPMAIN.ZTD.
        If Variable.Model <> Variable._MODEL.ZC7_IM7580A And Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And Variable.Model <> Variable._MODEL.ZC7_IM7585 And Variable.Model <> Variable._MODEL.ZC7_IM7587 _
        Or (Variable.Sweep.main_source = Variable._SWEEPMAIN.FREQ OrElse Variable.Sweep.main_source = Variable._SWEEPMAIN.ZTD) Then
            Communication.SendAndReceive(":LIST:CENT?", val, TimeoutDefault, True)
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                strArray = val.Split(",")
                Select Case Variable.Model
                    Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                        ' For ZC7_ models the third field also rewrites sweep_num. Other models
                        ' take only center and span from this reply.
                        Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep2_center = StringToDouble(strArray(0), BoolVal)
                        Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep2_span = StringToDouble(strArray(1), BoolVal)
                        Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num = StringToInteger(strArray(2), BoolVal)
                    Case Else
                        Variable.Sweep.sweep2_center = StringToDouble(strArray(0), BoolVal)
                        Variable.Sweep.sweep2_span = StringToDouble(strArray(1), BoolVal)
                End Select
            Else
                MessageBox.Show(My.Resources.ErrSetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' Same condition as the center/span block above, with the same And-before-Or grouping.
        If Variable.Model <> Variable._MODEL.ZC7_IM7580A And Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And Variable.Model <> Variable._MODEL.ZC7_IM7585 And Variable.Model <> Variable._MODEL.ZC7_IM7587 _
        Or (Variable.Sweep.main_source = Variable._SWEEPMAIN.FREQ OrElse Variable.Sweep.main_source = Variable._SWEEPMAIN.ZTD) Then
            Communication.SendAndReceive(":LIST:STAR:STEP?", val, TimeoutDefault, True)
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                strArray = val.Split(",")
                Select Case Variable.Model
                    Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                        Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep3_start = StringToDouble(strArray(0), BoolVal)
                        Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep3_step = StringToDouble(strArray(1), BoolVal)
                        Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num = StringToInteger(strArray(2), BoolVal)
                    Case Else
                        Variable.Sweep.sweep3_start = StringToDouble(strArray(0), BoolVal)
                        Variable.Sweep.sweep3_step = StringToDouble(strArray(1), BoolVal)
                End Select
            Else
                MessageBox.Show(My.Resources.ErrGetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' The point/interval form is read for every model that gets this far, with no source
        ' condition.
        Communication.SendAndReceive(":LIST:INT?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            strArray = val.Split(",")
            Select Case Variable.Model
                Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                    Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep4_point = StringToDouble(strArray(0), BoolVal)
                    Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep4_interval = StringToDouble(strArray(1), BoolVal)
                    Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num = StringToInteger(strArray(2), BoolVal)
                Case Else
                    Variable.Sweep.sweep4_point = StringToDouble(strArray(0), BoolVal)
                    Variable.Sweep.sweep4_interval = StringToDouble(strArray(1), BoolVal)
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The return value reflects only the last query, :LIST:INT?. Failures of the earlier
        ' queries show a message but are not carried into the result.
        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get sweep point(Segment On)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSweepPoint_SegOn() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim strArray As String()
        Dim BoolVal As Boolean
        Dim sweepnum As Integer = 0

        Communication.SendAndReceive(":SEGM:NUM?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' The loop bound is taken from the segment count once, when the For starts, so reusing
            ' val for each segment reply inside the loop does not change the number of passes. A
            ' count of 0 skips the loop and stores 0 points.
            For i As Integer = 0 To StringToInteger(val, BoolVal) - 1
                ' Segments are numbered from 1, hence i + 1.
                Communication.SendAndReceive(":SEGM:START:STOP? " & ValueToString(i + 1, "D"), val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    strArray = val.Split(",")
                    ' The third field of each segment reply is its point count, and a segment
                    ' whose query fails adds nothing. For example, three segments of 101, 51 and
                    ' 11 points give sweep_num 163.
                    sweepnum = sweepnum + StringToInteger(strArray(2), BoolVal)
                End If
            Next
            ' The total is written to Sweep_IM758X whatever the model. SyncANAset calls this only
            ' inside its IsModel75XX branch.
            Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num = sweepnum
        Else
            MessageBox.Show(My.Resources.ErrGetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get sweep point(Segment Interval)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSweepPoint_SegInterval() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim strArray As String()
        Dim BoolVal As Boolean
        Dim sweepnum As Integer = 0

        Communication.SendAndReceive(":SEGM:NUM?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' Same counting as GetSweepPoint_SegOn, summing the third field of each :SEGM:INT?
            ' reply.
            For i As Integer = 0 To StringToInteger(val, BoolVal) - 1
                Communication.SendAndReceive(":SEGM:INT? " & ValueToString(i + 1, "D"), val, TimeoutDefault, True)
                BoolRtn = Variable.CheckCommandErr
                If BoolRtn = True Then
                    strArray = val.Split(",")
                    sweepnum = sweepnum + StringToInteger(strArray(2), BoolVal)
                End If
            Next
            Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num = sweepnum
        Else
            MessageBox.Show(My.Resources.ErrGetsweeppoint, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set sweep trig.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSweepTrig(ByVal val As Variable._SWEEPTRIG) As Boolean
        Dim BoolRtn As Boolean = False

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        ' The numeric value of val indexes sweeptrigStr, while GetSweepTrig maps entries 0, 1 and
        ' 2 to SINGLE, CYCLE and MINISINGLE. An unchanged value returns False.
        If Variable.Sweep.trig <> val Then
            Communication.Send(":SWE:TRIG " & sweeptrigStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetSweepTrig()
            Else
                MessageBox.Show(My.Resources.ErrSetsweeptrig, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get sweep trig.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSweepTrig() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model = Variable._MODEL.BT_IM3523 Or Variable.Model = Variable._MODEL.ZC_IM3533 Or Variable.Model = Variable._MODEL.LC_IM3536 Then
            Return False
        End If

        Communication.SendAndReceive(":SWE:TRIG?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' A reply matching no entry leaves Sweep.trig unchanged.
            Select Case val
                Case sweeptrigStr(1)
                    Variable.Sweep.trig = Variable._SWEEPTRIG.CYCLE
                Case sweeptrigStr(0)
                    Variable.Sweep.trig = Variable._SWEEPTRIG.SINGLE
                Case sweeptrigStr(2)
                    Variable.Sweep.trig = Variable._SWEEPTRIG.MINISINGLE
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetsweeptrig, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Set segment sweep.
    ''' </summary>
    ''' <param name="val"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetSegmentSweep(ByVal val As Integer) As Boolean
        Dim BoolRtn As Boolean = False

        ' Only the five ZC7_ models handle segment sweep. segmentsweepStr entries 0, 1 and 2 map
        ' to SEGOFF, SEGON and SEGLIST in GetSegmentSweep.
        If Variable.Model <> Variable._MODEL.ZC7_IM7580A And Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And _
           Variable.Model <> Variable._MODEL.ZC7_IM7585 And Variable.Model <> Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        If Variable.segmentsweep <> val Then
            Communication.Send(":SEGM " & segmentsweepStr(val))
            BoolRtn = Variable.CheckCommandErr
            If BoolRtn = True Then
                GetSegmentSweep()
            Else
                MessageBox.Show(My.Resources.ErrSetsegmentsweep, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get segment sweep.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSegmentSweep() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""

        If Variable.Model <> Variable._MODEL.ZC7_IM7580A And Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And _
           Variable.Model <> Variable._MODEL.ZC7_IM7585 And Variable.Model <> Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        Communication.SendAndReceive(":SEGM?", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            ' SyncANAset later branches on the value stored here to decide how the sweep points
            ' are fetched.
            Select Case val
                Case segmentsweepStr(0)
                    Variable.segmentsweep = Variable._SEGMENTSWEEP.SEGOFF
                Case segmentsweepStr(1)
                    Variable.segmentsweep = Variable._SEGMENTSWEEP.SEGON
                Case segmentsweepStr(2)
                    Variable.segmentsweep = Variable._SEGMENTSWEEP.SEGLIST
            End Select
        Else
            MessageBox.Show(My.Resources.ErrGetsegmentsweep, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Get graph color.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetGraphClor() As Boolean
        Dim BoolRtn As Boolean = False
        Dim val As String = ""
        Dim BoolVal As Boolean = Nothing

        If Variable.Model <> Variable._MODEL.ZC7_IM7580A And Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And _
           Variable.Model <> Variable._MODEL.ZC7_IM7585 And Variable.Model <> Variable._MODEL.ZC7_IM7587 Then
            Return False
        End If

        ' The four queries differ only in the second number, 1 to 4, whose replies fill
        ' graphcolor(0) to (3). The literal text OFF is stored as 0, the same value InitSweep
        ' uses; any other reply is converted with StringToShort.
        Communication.SendAndReceive(":GRAP:COL? 1,1", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            If val = "OFF" Then
                Variable.graphcolor(0) = 0
            Else
                Variable.graphcolor(0) = StringToShort(val, BoolVal)
            End If
        Else
            MessageBox.Show(My.Resources.ErrGetgraphcolor1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Communication.SendAndReceive(":GRAP:COL? 1,2", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            If val = "OFF" Then
                Variable.graphcolor(1) = 0
            Else
                Variable.graphcolor(1) = StringToShort(val, BoolVal)
            End If
        Else
            MessageBox.Show(My.Resources.ErrGetgraphcolor2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Communication.SendAndReceive(":GRAP:COL? 1,3", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            If val = "OFF" Then
                Variable.graphcolor(2) = 0
            Else
                Variable.graphcolor(2) = StringToShort(val, BoolVal)
            End If
        Else
            MessageBox.Show(My.Resources.ErrGetgraphcolor3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Each query is independent: a failure shows its own message and leaves that slot
        ' unchanged. The result reflects this fourth query.
        Communication.SendAndReceive(":GRAP:COL? 1,4", val, TimeoutDefault, True)
        BoolRtn = Variable.CheckCommandErr
        If BoolRtn = True Then
            If val = "OFF" Then
                Variable.graphcolor(3) = 0
            Else
                Variable.graphcolor(3) = StringToShort(val, BoolVal)
            End If
        Else
            MessageBox.Show(My.Resources.ErrGetgraphcolor4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return BoolRtn
    End Function

    ''' <summary>
    ''' Execute auto scaling for sweep and transient.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ExecAutoscale()
        ' Uses the same model set as SetSource; other models return without sending. The command
        ' is sent without any error check.
        If Variable.Model <> Variable._MODEL.ZC_IM3570 And Variable.Model <> Variable._MODEL.ZC_IM3590 And Variable.Model <> Variable._MODEL.ZC7_IM7580A And _
           Variable.Model <> Variable._MODEL.ZC7_IM7581 And Variable.Model <> Variable._MODEL.ZC7_IM7583 And Variable.Model <> Variable._MODEL.ZC7_IM7585 And _
           Variable.Model <> Variable._MODEL.ZC7_IM7587 Then
            Return
        End If

        Communication.Send(":GRAP:AUTO")
    End Sub

    ''' <summary>
    ''' Sync LCR mode setup
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SyncLCRset()
        ' Calls every AC and DC getter in sequence. Getters whose gate excludes the current model
        ' return False before sending, so this list needs no model checks of its own. Each failing
        ' query shows its own message box.
        GetParameter()
        GetFreq()
        GetLevel()
        GetLevelVal()
        GetLimit()
        GetLimitVal()
        GetRangeAuto()
        ' GetRange must come before GetSpeed, GetAveNum, GetTrigDelayTime, GetTrigSync and
        ' GetTrigSyncTime, because for BT_IM3523 those queries include rangecmd(Variable.range).
        GetRange()
        GetLowZ()
        GetTrig()
        GetSpeed()
        GetAveNum()
        GetTrigDelayTime()
        GetTrigSync()
        GetTrigSyncTime()
        GetDcBias()
        GetDcBiasLevel()
        GetLevel_dc()
        GetLevelVal_dc()
        GetLimit_dc()
        GetLimitVal_dc()
        GetRangeAuto_dc()
        ' GetRange_dc likewise precedes GetSpeed_dc and GetAveNum_dc, which use Variable.range_dc
        ' for BT_IM3523.
        GetRange_dc()
        GetLowZ_dc()
        GetSpeed_dc()
        GetAveNum_dc()
        GetTrigDelayTime_dc()
        GetDCAdj_dc()
        GetDcDelay()
        GetAdjDelay()
        GetLineFreq()
        GetTempAdj()
        GetTempPara()
    End Sub

    ''' <summary>
    ''' Sync Transient mode setup
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SyncTRANSset()
        ' Transformer mode reads its parameters with GetParameter_Trans and then a subset of the
        ' AC getters. No DC getter and no GetTrig is called.
        GetParameter_Trans()
        GetFreq()
        GetLevel()
        GetLevelVal()
        GetLimit()
        GetLimitVal()
        GetRangeAuto()
        ' GetRange again precedes the per-range BT_IM3523 queries that follow.
        GetRange()
        GetLowZ()
        GetSpeed()
        GetAveNum()
        GetTrigDelayTime()
        GetTrigSync()
        GetTrigSyncTime()
    End Sub

    ''' <summary>
    ''' Sync Sweep mode setup
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SyncANAset()
        ' Reads the analyzer settings and then the sweep points. GetSource and GetSegmentSweep
        ' must run before the sweep-point block, which indexes Sweep_IM758X by main_source and
        ' branches on segmentsweep. GetRange comes before GetTrigDelayTime, GetSpeed and
        ' GetAveNum, as in SyncLCRset.
        GetLevel()
        GetLevelVal()
        GetRangeAuto()
        GetRange()
        GetLowZ()
        GetDcBias()
        GetDcBiasLevel()
        GetGraphClor()
        GetParameter()
        GetSweepTrig()
        GetDraw()
        GetTrigDelayTime()
        GetSource()
        GetSegmentSweep()
        GetFreq()
        GetSpeed()
        GetAveNum()
        GetPointDelayTime()
        ' ZC7_ models first reload the defaults for sources 0 to 3 through InitSweepPoint, so
        ' every per-source record starts from known values before the active one is read back.
        If IsModel75XX() Then
            For i As Integer = 0 To 3
                InitSweepPoint(i)
            Next
            Select Case Variable.segmentsweep
                Case Variable._SEGMENTSWEEP.SEGON
                    ' With segments on, only the summed point count is read, and the set mode is
                    ' stored as STEP.
                    GetSweepPoint_SegOn()
                    Variable.Sweep.sweep_set_mode = Variable._SWEEPSET.STEP
                Case Variable._SEGMENTSWEEP.SEGLIST
                    ' With a segment list, the count comes from the interval segments, and the set
                    ' mode becomes LIST.
                    GetSweepPoint_SegInterval()
                    Variable.Sweep.sweep_set_mode = Variable._SWEEPSET.LIST
                Case Else
                    GetSweepPoint()
                    ' Without segments, an equal start and stop is taken to mean the list form, so
                    ' start 1000000 with stop 1000000 stores LIST. Otherwise the literal 4 is
                    ' stored, the same value InitSweep uses.
                    If Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep1_start = Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep1_stop Then
                        Variable.Sweep.sweep_set_mode = Variable._SWEEPSET.LIST
                    Else
                        Variable.Sweep.sweep_set_mode = 4
                    End If
            End Select
        Else
            ' Other models read the points straight into Variable.Sweep and leave sweep_set_mode
            ' as it was.
            GetSweepPoint()
        End If
    End Sub

    ''' <summary>
    ''' Force parameter setting
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ForceANAset()
        ' Only ZC_IM353301 is affected. The mirrors are forced to FREQ and STEP locally and
        ' nothing is sent, which fits GetSweepPoint reading only the start/stop form for that
        ' model.
        If Variable.Model = Variable._MODEL.ZC_IM353301 Then
            Variable.Sweep.main_source = Variable._SWEEPMAIN.FREQ
            Variable.Sweep.sweep_set_mode = Variable._SWEEPSET.STEP
        End If
    End Sub

    ''' <summary>
    ''' Check minus for sweep.
    ''' </summary>
    ''' <param name="para"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckMinus(ByVal para As Integer) As Boolean
        Dim BoolRtn As Boolean = True
        Dim smp As Integer

        ' In list set mode the point column is not checked and the result is True. Otherwise the
        ' result is True only when every value of the chosen column over the first sweep_num
        ' points is above zero, and zero counts as not positive. para POINT selects the point and
        ' PARA1 to PARA4 the four parameters. Any other para value, or a point count of 0, returns
        ' True.
        If para = Variable._SWEEPPARA.POINT And Variable.Sweep.sweep_set_mode = Variable._SWEEPSET.LIST Then
            Return True
        End If

        ' ZC7_ models take the count from the record of the active source, and the others from
        ' Variable.Sweep.
        Select Case Variable.Model
            Case Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587
                smp = Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num
            Case Else
                smp = Variable.Sweep.sweep_num
        End Select

        ' The scan reads SweepMeas from index 0 and stops at the first value at or below zero. For
        ' example, with PARA2 and para2 values 1.5, 2.0 and -0.1 over three points, the third ends
        ' the loop with False.
        For i As Integer = 0 To smp - 1
            Select Case para
                Case Variable._SWEEPPARA.POINT
                    If Variable.SweepMeas(i).point <= 0 Then
                        BoolRtn = False
                        Exit For
                    End If
                Case Variable._SWEEPPARA.PARA1
                    If Variable.SweepMeas(i).para1 <= 0 Then
                        BoolRtn = False
                        Exit For
                    End If
                Case Variable._SWEEPPARA.PARA2
                    If Variable.SweepMeas(i).para2 <= 0 Then
                        BoolRtn = False
                        Exit For
                    End If
                Case Variable._SWEEPPARA.PARA3
                    If Variable.SweepMeas(i).para3 <= 0 Then
                        BoolRtn = False
                        Exit For
                    End If
                Case Variable._SWEEPPARA.PARA4
                    If Variable.SweepMeas(i).para4 <= 0 Then
                        BoolRtn = False
                        Exit For
                    End If
            End Select
        Next

        Return BoolRtn
    End Function


    ''' <summary>
    ''' Timer function
    ''' </summary>
    ''' <param name="Sec"></param>
    ''' <remarks></remarks>
    Public Sub TmrWaitSec(ByVal Sec As Integer)
        ' A fresh Forms timer is created on each call and stored in waittmr, so the module-wide
        ' field always names the timer of the most recent wait.
        Dim tmr As New System.Windows.Forms.Timer
        waittmr = tmr
        AddHandler tmr.Tick, AddressOf waittmr_Tick
        ' Ticks of 100 ms with Sec * 10 remaining give a wait of about Sec seconds; a Sec of 3
        ' loads 30 ticks.
        tmr.Interval = 100
        waitcount = Sec * 10
        flag_tmrcont = True
        tmr.Start()

        ' A Forms Timer raises Tick through the message loop, so Application.DoEvents inside this
        ' loop is what lets waittmr_Tick run and count down. It also lets other UI events,
        ' including a call to TmrStop, run during the wait.
        Do While (1)
            ' TmrStop clears this flag to end the wait before the count runs out.
            If flag_tmrcont = False Then
                flag_tmrcont = False
                Exit Do
            End If

            ' A Sec of 0 or less makes waitcount start at or below zero, so the loop ends on its
            ' first pass without calling DoEvents.
            If waitcount <= 0 Then
                Exit Do
            End If
            Application.DoEvents()
        Loop
        ' The handler is detached and the timer disposed whichever way the loop ended.
        tmr.Stop()
        RemoveHandler tmr.Tick, AddressOf waittmr_Tick
        tmr.Dispose()
    End Sub

    ''' <summary>
    ''' Stop waiting
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TmrStop()
        ' Only clears the flag. The waiting loop notices it on its next pass and does the timer
        ' cleanup itself.
        flag_tmrcont = False
    End Sub

    ''' <summary>
    ''' Tick handler attached by TmrWaitSec. Each 100 ms tick removes one from waitcount, which the
    ''' wait loop compares against zero.
    ''' </summary>
    Private Sub waittmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        waitcount = waitcount - 1
    End Sub

End Module
