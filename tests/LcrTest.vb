''' <summary>LCR mode: Form_LCR opened from Form_Main over LAN to the instrument's stand-in.</summary>
Public Class LcrTest

    ''' <summary>Sends command lines to the stand-in on a connection of its own; returns the reply to the last query.</summary>
    Private Shared Function Ask(sim As Instrument, command As String) As String
        Using c As New Net.Sockets.TcpClient(Instrument.Address, sim.Port), r As New IO.StreamReader(c.GetStream())
            Dim b() As Byte = Text.Encoding.ASCII.GetBytes(command & vbCrLf)
            c.GetStream().Write(b, 0, b.Length)
            Return r.ReadLine()
        End Using
    End Function

    ''' <summary>
    ''' Form_Main's LCR button over LAN; use runs on Form_LCR once loaded, then the form is left by
    ''' its Exit button (or File > Exit), message boxes being closed throughout. Returns whether
    ''' Form_Main is visible again afterwards.
    ''' </summary>
    Friend Shared Function RunLcr(sim As Instrument, use As Action(Of Form_LCR), Optional byMenu As Boolean = False) As Boolean
        Dim visible As Boolean
        UiThread.Run(Sub()
                         Dim main = ConnectTest.LanMain(sim.Port.ToString())
                         Dim tm = UiThread.Watch(Of Form_LCR)(Function(f)
                                                                  If f.Tbx_LCR_TRIG.Text = "" Then Return False
                                                                  use(f)
                                                                  If byMenu Then f.ExitLCRToolStripMenuItem.PerformClick() Else f.Btn_LCR_mode.PerformClick()
                                                                  Return True
                                                              End Function)
                         Dim boxes = UiThread.Watch(Of Form)(Function(f) False)
                         UiThread.CallPrivate(main, "Btn_LCR_Click", Nothing, EventArgs.Empty)
                         tm.Dispose()
                         boxes.Dispose()
                         visible = main.Visible
                         main.Dispose()
                     End Sub)
        Return visible
    End Function

    ''' <summary>Lets the UI thread run (timers tick) until the condition holds, at most 10 s.</summary>
    Private Shared Sub Pump(until As Func(Of Boolean))
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until until() OrElse watch.Elapsed.TotalSeconds > 10
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' On load the panel shows the instrument's settings, the trigger is EXTERNAL and
    ' :MEAS:VAL is 18 while the form is open.
    <Fact>
    Public Sub LoadShowsTheInstrumentSettings()
        Dim panel As String = Nothing, measVal As String = Nothing
        Dim before As Integer = UiThread.Messages.Count
        Using sim As New Instrument("IM7581")
            Ask(sim, ":FREQ 2500000;:SPEE SLOW;:AVER 4;:TRIG:DEL 0.5;:LEV V;:LEV:VOLT 0.25;:MEAS:VAL 2;:MEAS:VAL?")
            RunLcr(sim, Sub(f)
                            panel = String.Join("|", f.Tbx_LCR_FREQ.Text, f.Lbl_LCR_LEVEL.Text, f.Tbx_LCR_LEVEL.Text, f.Tbx_LCR_TRIG.Text,
                                                f.Tbx_LCR_SPEED.Text, f.Tbx_LCR_AVG.Text, f.Tbx_LCR_DELAY.Text, f.Tbx_LCR_SYNC.Text,
                                                f.Btn_LCR_para1.Text, f.Btn_LCR_para2.Text, f.Btn_LCR_para3.Text)
                            measVal = Ask(sim, ":MEAS:VAL?")
                        End Sub)
        End Using
        Assert.Equal("2.50000MHz|V|250mV|EXTERNAL|SLOW|4|0.50000s|OFF|Z|OFF|PH", panel)
        Assert.Equal("18", measVal)
        Assert.Empty(UiThread.Messages.Skip(before))
    End Sub

    ' File > Exit brings Form_Main back and restores :MEAS:VAL.
    <Fact>
    Public Sub ExitRestoresMeasValAndShowsFormMain()
        Using sim As New Instrument("IM7581")
            Ask(sim, ":MEAS:VAL 2;:MEAS:VAL?")
            Assert.True(RunLcr(sim, Sub(f) Return, byMenu:=True))
            Assert.Equal("2", Ask(sim, ":MEAS:VAL?"))
        End Using
    End Sub

    ' A parameter button opens Form_LCR_Parameter; OK sends PAR1..PAR4 and the buttons follow.
    <Fact>
    Public Sub ParameterDialogSendsParAndRelabelsButtons()
        Dim labels As String = Nothing, sent As String = Nothing
        Using sim As New Instrument("IM7581")
            RunLcr(sim, Sub(f)
                            Dim tm = UiThread.Watch(Of Form_LCR_Parameter)(Function(p)
                                                                               p.Cbx_LCR_Parameter2.SelectedIndex = 11
                                                                               p.Cbx_LCR_Parameter4.SelectedIndex = 6
                                                                               p.Btn_LCR_para_OK.PerformClick()
                                                                               Return True
                                                                           End Function)
                            f.Btn_LCR_para2.PerformClick()
                            tm.Dispose()
                            labels = String.Join("|", f.Btn_LCR_para1.Text, f.Btn_LCR_para2.Text, f.Btn_LCR_para3.Text, f.Btn_LCR_para4.Text)
                        End Sub)
            sent = String.Join("|", Ask(sim, "PAR1?"), Ask(sim, "PAR2?"), Ask(sim, "PAR3?"), Ask(sim, "PAR4?"))
        End Using
        Assert.Equal("Z|Ls|PH|Cs", labels)
        Assert.Equal("Z|LS|PHASE|CS", sent)
    End Sub

    ' Setting's OK sends the new conditions; the panel shows the values read back.
    <Fact>
    Public Sub SettingDialogSendsConditionsAndPanelShowsThem()
        Dim panel As String = Nothing
        Dim before As Integer = UiThread.Messages.Count
        Using sim As New Instrument("IM7581")
            RunLcr(sim, Sub(f)
                            Dim tm = UiThread.Watch(Of Form_LCR_Set)(Function(s)
                                                                         s.Tbx_LCR_FREQ.Text = "100"
                                                                         s.Cbx_LCR_LEVEL.SelectedIndex = 1
                                                                         s.Tbx_LCR_LEVEL.Text = "500"
                                                                         s.Cbx_LCR_SPEED.SelectedIndex = 2
                                                                         s.Nbx_LCR_AVG.Value = 8
                                                                         s.Tbx_LCR_DELAY.Text = "0.01"
                                                                         s.Cbx_LCR_SYNC.SelectedIndex = 1
                                                                         s.Tbx_LCR_SYNC_TIME.Text = "0.002"
                                                                         s.Btn_LCR_set_OK.PerformClick()
                                                                         Return True
                                                                     End Function)
                            f.Btn_LCR_set.PerformClick()
                            tm.Dispose()
                            panel = String.Join("|", f.Tbx_LCR_FREQ.Text, f.Lbl_LCR_LEVEL.Text, f.Tbx_LCR_LEVEL.Text, f.Tbx_LCR_SPEED.Text,
                                                f.Tbx_LCR_AVG.Text, f.Tbx_LCR_DELAY.Text, f.Tbx_LCR_SYNC.Text)
                        End Sub)
            Assert.Equal("100000000|0.5|SLOW|8|0.01|0.002", String.Join("|", Ask(sim, ":FREQ?"), Ask(sim, ":LEV:VOLT?"), Ask(sim, ":SPEE?"), Ask(sim, ":AVER?"), Ask(sim, ":TRIG:DEL?"), Ask(sim, ":SSO:WAIT?")))
        End Using
        Assert.Equal("100.00000MHz|V|500mV|SLOW|8|0.01000s|0.00200s", panel)
        Assert.Empty(UiThread.Messages.Skip(before))
    End Sub

    ' TRIG shows each non-OFF parameter with its unit; Z and phase follow the stand-in's
    ' series R-L-C (5 ohm, 10 nH, 10 pF) from 1 MHz to 100 MHz.
    <Fact>
    Public Sub TrigShowsZAndPhaseOfTheSeriesRlcAtTwoFrequencies()
        Dim shown As New List(Of String)
        Using sim As New Instrument("IM7581")
            RunLcr(sim, Sub(f)
                            For Each hz In {"1000000", "100000000"}
                                Ask(sim, ":FREQ " & hz & ";:FREQ?")
                                f.Btn_LCR_trig.PerformClick()
                                shown.Add(String.Join("|", f.Tbx_LCR_para1.Text, f.Tbx_LCR_para2.Text, f.Tbx_LCR_para3.Text, f.Tbx_LCR_para4.Text))
                            Next
                        End Sub)
        End Using
        Dim expected As New List(Of String)
        For Each hz In {1000000.0, 100000000.0}
            Dim w As Double = 2 * Math.PI * hz
            Dim x As Double = w * 0.00000001 - 1 / (w * 0.00000000001)
            Dim z As Double = Math.Sqrt(25 + x * x)
            Dim zText As String = If(z >= 1000, (z / 1000).ToString("0.00000", Globalization.CultureInfo.InvariantCulture) & "k", z.ToString("0.00000", Globalization.CultureInfo.InvariantCulture))
            expected.Add(zText & "ohm||" & (Math.Atan2(x, 5) * 180 / Math.PI).ToString("0.00000", Globalization.CultureInfo.InvariantCulture) & "deg|")
        Next
        Assert.Equal(expected, shown)
    End Sub

    ' Measure > Start test measurement measures repeatedly (a frequency changed on the
    ' instrument shows without TRIG) until Stop, which re-enables the controls.
    <Fact>
    Public Sub TestMeasurementRepeatsUntilStopped()
        Dim first As String = Nothing, later As String = Nothing, stopText As String = Nothing
        Dim locked As Boolean, unlocked As Boolean
        Using sim As New Instrument("IM7581")
            RunLcr(sim, Sub(f)
                            f.StartTestMeasurementToolStripMenuItem.PerformClick()
                            stopText = f.StartTestMeasurementToolStripMenuItem.Text
                            locked = Not f.Btn_LCR_trig.Enabled AndAlso Not f.Btn_LCR_mode.Enabled
                            Pump(Function() f.Tbx_LCR_para1.Text <> "")
                            first = f.Tbx_LCR_para1.Text
                            Ask(sim, ":FREQ 100000000;:FREQ?")
                            Pump(Function() f.Tbx_LCR_para1.Text <> first)
                            later = f.Tbx_LCR_para1.Text
                            f.StartTestMeasurementToolStripMenuItem.PerformClick()
                            unlocked = f.Btn_LCR_trig.Enabled AndAlso f.Btn_LCR_mode.Enabled AndAlso f.StartTestMeasurementToolStripMenuItem.Text = Global.ImpedanceAnalyzerSampleApplication.My.Resources.StartMeas
                        End Sub)
        End Using
        Assert.Equal(Global.ImpedanceAnalyzerSampleApplication.My.Resources.StopMeas, stopText)
        Assert.True(locked)
        Assert.Equal("15.91543kohm", first)
        Assert.Equal("152.95350ohm", later)
        Assert.True(unlocked)
    End Sub

    ' ConvertMeasureValue, IM758X status codes: numbers are shown for 0, 3, 4, 8 and 10, texts for
    ' 2, 5 and 9, nothing for 1 and unknown codes.
    <Theory>
    <InlineData("0", "123.456p", True)>
    <InlineData("3", "123.456p", True)>
    <InlineData("4", "123.456p", True)>
    <InlineData("8", "123.456p", True)>
    <InlineData("10", "123.456p", True)>
    <InlineData("1", "", False)>
    <InlineData("2", "MEAS ERR", False)>
    <InlineData("5", "HI / LO", False)>
    <InlineData("9", "DISP OUT", False)>
    <InlineData("7", "", True)>
    Public Sub ConvertMeasureValueFollowsTheStatusCode(status As String, expected As String, display As Boolean)
        Variable.Model = Variable._MODEL.ZC7_IM7581
        Dim shown As Boolean
        Assert.Equal(expected, ConvertMeasureValue(status, "123.456E-12", 6, shown))
        Assert.Equal(display, shown)
    End Sub

    ' ConvertExp: a two-digit exponent that is a multiple of 3 becomes its SI prefix; E+00 none;
    ' any other exponent stays as it is.
    <Fact>
    Public Sub ConvertExpTurnsExponentsIntoPrefixes()
        Assert.Equal({"1.2345m", "4.7", "-2.5M", "9.9a", "1.5P", "12.5", "1.5E-04"},
                     {ConvertExp("1.2345E-03"), ConvertExp("4.7E+00"), ConvertExp("-2.5E+06"), ConvertExp("9.9E-18"), ConvertExp("1.5E+15"), ConvertExp("12.5"), ConvertExp("1.5E-04")})
    End Sub

    ' A frequency the instrument rejects (500 MHz on an IM7581): the error is shown and the old
    ' frequency stays, on the panel and on the instrument. An emptied delay box is not written.
    <Fact>
    Public Sub RejectedFrequencyShowsErrorAndKeepsOldValue()
        Dim panel As String = Nothing
        Dim before As Integer = UiThread.Messages.Count
        Using sim As New Instrument("IM7581")
            Ask(sim, ":TRIG:DEL 0.05;:TRIG:DEL?")
            RunLcr(sim, Sub(f)
                            Dim tm = UiThread.Watch(Of Form_LCR_Set)(Function(s)
                                                                         s.Tbx_LCR_FREQ.Text = "500"
                                                                         s.Tbx_LCR_DELAY.Text = ""
                                                                         s.Btn_LCR_set_OK.PerformClick()
                                                                         Return True
                                                                     End Function)
                            f.Btn_LCR_set.PerformClick()
                            tm.Dispose()
                            panel = f.Tbx_LCR_FREQ.Text
                        End Sub)
            Assert.Equal("1000000|0.05", Ask(sim, ":FREQ?") & "|" & Ask(sim, ":TRIG:DEL?"))
        End Using
        Assert.Equal({Global.ImpedanceAnalyzerSampleApplication.My.Resources.ErrSetfreq}, UiThread.Messages.Skip(before))
        Assert.Equal("1.00000MHz", panel)
    End Sub

End Class
