Public Class DataTest
    Implements IDisposable

    Private ReadOnly instrument As New Instrument()
    ''' <summary>
    ''' The GUID suffix keeps every instance's folder distinct, so files from other tests or earlier
    ''' runs never collide.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "datatest-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        instrument.Dispose()
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>Answers the next file dialog with path (Nothing: Cancel); closes message boxes until disposed.</summary>
    Friend Shared Function AnswerFileDialog(path As String) As Windows.Forms.Timer
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' answered holds the one dialog form this timer has clicked; waited counts later ticks
        ' that still find it open.
        Dim answered As Form = Nothing, waited As Integer = 0
        Return UiThread.Watch(Of Form)(Function(f)
                                           ' Only forms whose type is named DialogForm are
                                           ' handled. The callback returns False on every path, so
                                           ' the timer keeps watching until the caller disposes
                                           ' it.
                                           If f.GetType().Name <> "DialogForm" Then Return False
                                           ' One dialog is answered; again only if it is still open a second later (the answer did not take).
                                           If answered IsNot Nothing Then
                                               ' A different dialog appearing after one was
                                               ' answered is ignored, so each timer answers at most
                                               ' one dialog form. The CSV test therefore builds a
                                               ' new timer per case.
                                               If f IsNot answered Then Return False
                                               waited += 1
                                               If waited < 20 Then Return False
                                           End If
                                           answered = f : waited = 0
                                           ' The dialog form's private owner field leads to the
                                           ' FileDialog, whose private name box and buttons are
                                           ' read by reflection. GetField returning Nothing for
                                           ' any of them makes these lines throw.
                                           Dim owner = f.GetType().GetField("owner", flags).GetValue(f)
                                           ' With a path, the name box gets it and the open/save
                                           ' button is clicked. With Nothing, the box is left
                                           ' alone and the cancel button is clicked.
                                           If path IsNot Nothing Then DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(owner), ComboBox).Text = path
                                           Dim button = DirectCast(GetType(FileDialog).GetField(If(path Is Nothing, "cancelButton", "openSaveButton"), flags).GetValue(owner), Button)
                                           ' Clicked after this tick, so a message box the dialog shows is closed by a later tick.
                                           f.BeginInvoke(New Action(AddressOf button.PerformClick))
                                           Return False
                                       End Function)
    End Function

    <Fact>
    Public Sub CsvHonoursDecimalCommaAndSemicolonAndCancelOpensNothing()
        Dim file1 = IO.Path.Combine(folder, "a.csv"), file2 = IO.Path.Combine(folder, "b.csv")
        Dim opened As New List(Of Boolean), written As New List(Of Boolean)
        Dim s = Global.ImpedanceAnalyzerSampleApplication.My.Settings
        UiThread.Run(Sub()
                         Try
                             ' Cases: decimal comma with separator setting 1, decimal comma with
                             ' separator 0, and a Nothing path that cancels the dialog. After the
                             ' cancel, both OpenStream and OutputStreamLine must return False.
                             For Each c In {New With {.Path = file1, .Dec = 1, .Sep = 1}, New With {.Path = file2, .Dec = 1, .Sep = 0}, New With {.Path = CStr(Nothing), .Dec = 0, .Sep = 0}}
                                 s.DecimalSymbol = c.Dec
                                 s.Separator = c.Sep
                                 Dim tm = AnswerFileDialog(c.Path)
                                 opened.Add(OutputData.OpenStream(OutputData._SAVEFILETYPE.CSV))
                                 tm.Dispose()
                                 ' The input uses point decimals and commas. With DecimalSymbol 1
                                 ' the two numbers become "1,5" and "-2,25E-03", while "V1.00" and
                                 ' the date pass unchanged, as the file assertions show.
                                 written.Add(OutputData.OutputStreamLine("1.5,-2.25E-03,V1.00,2024-01-02"))
                                 ' CloseStream also runs after the cancelled case, where no stream
                                 ' was opened.
                                 OutputData.CloseStream()
                             Next
                         Finally
                             ' The settings go back to 0 even if a step throws, so later tests
                             ' write with the default symbols.
                             s.DecimalSymbol = 0
                             s.Separator = 0
                         End Try
                     End Sub)
        Assert.Equal({True, True, False}, opened)
        Assert.Equal({True, True, False}, written)
        ' Separator 1 gives semicolons, so the comma decimals need no quoting.
        Assert.Equal({"1,5;-2,25E-03;V1.00;2024-01-02"}, IO.File.ReadAllLines(file1))
        ' Separator 0 keeps commas between fields, so each number holding a decimal comma is
        ' wrapped in double quotes; "V1.00" and the date are not.
        Assert.Equal({"""1,5"",""-2,25E-03"",V1.00,2024-01-02"}, IO.File.ReadAllLines(file2))
    End Sub

    ''' <summary>|Z| of the stand-in's part at f Hz.</summary>
    Private Shared Function ExpectedZ(f As Double) As Double
        ' Series form sqrt(5² + (ω·1e-8 − 1/(ω·1e-11))²). At 2.5 MHz, ω ≈ 1.5708e7, the first term
        ' ≈ 0.157 and the second ≈ 6366.2, giving about 6366.04 ohm.
        Dim w = 2 * Math.PI * f
        Return Math.Sqrt(5 ^ 2 + (w * 0.00000001 - 1 / (w * 0.00000000001)) ^ 2)
    End Function

    ''' <summary>The rows after the header line that starts with head, split on sep.</summary>
    Private Shared Function DataRows(lines As IEnumerable(Of String), head As String, sep As Char) As List(Of String())
        ' Lines before the first one starting with head are dropped, then the header itself. If no
        ' line matches, the list is empty. Every later line counts as a row, blank ones included.
        Return lines.SkipWhile(Function(l) Not l.StartsWith(head)).Skip(1).Select(Function(l) l.Split(sep)).ToList()
    End Function

    <Fact>
    Public Sub FrequencySweepOfFivePointsToCsvAndNewExcelWorkbook()
        Dim csv = IO.Path.Combine(folder, "sweep.csv")
        Dim lists As New List(Of String)
        ' Clearing the workbook folder first leaves only the workbook this test creates, which
        ' Single below requires.
        If IO.Directory.Exists(Excel.Application.ScreenFolder) Then IO.Directory.Delete(Excel.Application.ScreenFolder, True)
        LcrTest.RunLcr(instrument, Sub(lcr)
                                       ' Both passes share one CSV path. Only the second selects
                                       ' the new-workbook button, so the workbook comes from that
                                       ' pass and lists(0) from the first.
                                       For Each excelNew In {False, True}
                                           Dim dlg = AnswerFileDialog(csv)
                                           ' Start 1, stop 100, 5 points and scale index 0 give
                                           ' the list asserted below: each step multiplies by
                                           ' 10^(2/4) ≈ 3.1623, giving 1, 3.1623, 10, 31.623, 100.
                                           Dim pts = UiThread.Watch(Of Form_LCR_SweepPoint)(Function(p)
                                                                                                p.Tbx_LCR_sweep_start.Text = "1"
                                                                                                p.Tbx_LCR_sweep_stop.Text = "100"
                                                                                                p.Nbx_LCR_sweep_num.Value = 5
                                                                                                p.Cbx_LCR_sweep_scale.SelectedIndex = 0
                                                                                                p.Btn_LCR_sweep_OK.PerformClick()
                                                                                                Return True
                                                                                            End Function)
                                           Dim sw = UiThread.Watch(Of Form_LCR_Sweep)(Function(f)
                                                                                          ' This click opens Form_LCR_SweepPoint, which the
                                                                                          ' pts watcher fills and confirms, so the list box
                                                                                          ' holds the generated points when read next.
                                                                                          f.Btn_LCR_sweeppoint.PerformClick()
                                                                                          lists.Add(f.Tbx_LCR_sweeppoint_list.Text)
                                                                                          f.Cbx_LCR_set.Checked = True
                                                                                          f.Rbtn_LCR_excelnew.Checked = excelNew
                                                                                          f.Btn_LCR_measstart.PerformClick()
                                                                                          f.Btn_LCR_meascancel.PerformClick()
                                                                                          Return True
                                                                                      End Function)
                                           lcr.SweepMeasurementToolStripMenuItem.PerformClick()
                                           dlg.Dispose() : pts.Dispose() : sw.Dispose()
                                       Next
                                   End Sub)
        Assert.Equal(String.Join(vbCrLf, {"1.0000", "3.1623", "10.000", "31.623", "100.00"}), lists(0))
        Dim book = IO.Directory.GetFiles(Excel.Application.ScreenFolder).Single()
        ' The CSV split on commas and the workbook split on tabs get the same check: five rows
        ' each, with column 2 within 0.1% of ExpectedZ at the column-0 value scaled by 1e6.
        For Each rows In {DataRows(IO.File.ReadAllLines(csv), "Frequency", ","c), DataRows(IO.File.ReadAllLines(book), "Frequency", ControlChars.Tab)}
            Assert.Equal(5, rows.Count)
            For Each r In rows
                Dim z = Double.Parse(r(2), Globalization.CultureInfo.InvariantCulture)
                Assert.InRange(z / ExpectedZ(Double.Parse(r(0), Globalization.CultureInfo.InvariantCulture) * 1000000.0), 0.999, 1.001)
            Next
        Next
        Assert.Contains("MODEL,IM7581", IO.File.ReadAllLines(csv))
    End Sub

    <Fact>
    Public Sub IntervalTakesThreeReadingsASecondApart()
        Dim csv = IO.Path.Combine(folder, "interval.csv")
        Dim f0 As Double
        LcrTest.RunLcr(instrument, Sub(lcr)
                                       ' The frequency is read from Variable before measuring, so
                                       ' readings are compared with ExpectedZ at the frequency in
                                       ' force.
                                       f0 = Variable.freq
                                       Dim dlg = AnswerFileDialog(csv)
                                       Dim before = -1
                                       Dim iv = UiThread.Watch(Of Form_LCR_Interval)(Function(f)
                                                                                         ' before doubles as a first-tick flag: -1 until the
                                                                                         ' run is set up, then the message count at start.
                                                                                         If before < 0 Then
                                                                                             before = UiThread.Messages.Count
                                                                                             f.Nbx_LCR_meascount.Value = 3
                                                                                             f.Nbx_LCR_time.Value = 1
                                                                                             f.Btn_LCR_measstart.PerformClick()
                                                                                             Return False
                                                                                         End If
                                                                                         ' Later ticks wait for a new message, which the
                                                                                         ' assertion below requires to be EndMeas; only then
                                                                                         ' is the form cancelled and the watch ended.
                                                                                         If UiThread.Messages.Count = before Then Return False
                                                                                         f.Btn_LCR_meascancel.PerformClick()
                                                                                         Return True
                                                                                     End Function)
                                       lcr.IntervalMeasurementToolStripMenuItem.PerformClick()
                                       dlg.Dispose() : iv.Dispose()
                                   End Sub)
        Assert.Equal(Global.ImpedanceAnalyzerSampleApplication.My.Resources.EndMeas, UiThread.Messages.Last())
        Dim rows = DataRows(IO.File.ReadAllLines(csv), "DATE,TIME", ","c)
        Assert.Equal(3, rows.Count)
        For Each r In rows
            Assert.InRange(Double.Parse(r(3), Globalization.CultureInfo.InvariantCulture) / ExpectedZ(f0), 0.999, 1.001)
        Next
        ' With a 1 s interval, the first and third readings should be about 2 s apart. The range 1
        ' to 3 allows for timing jitter.
        Assert.InRange((TimeSpan.Parse(rows(2)(1)) - TimeSpan.Parse(rows(0)(1))).TotalSeconds, 1, 3)
    End Sub

    <Fact>
    Public Sub ReturnKeyWritesOneRowPerMeasureUntilStop()
        Dim csv = IO.Path.Combine(folder, "enter.csv")
        Dim f0 As Double
        LcrTest.RunLcr(instrument, Sub(lcr)
                                       f0 = Variable.freq
                                       Dim dlg = AnswerFileDialog(csv)
                                       Dim rk = UiThread.Watch(Of Form_LCR_ReturnKey)(Function(f)
                                                                                          f.Btn_LCR_measstart.PerformClick()
                                                                                          ' Each meas click between start and stop writes one
                                                                                          ' row, so two clicks give the two rows asserted
                                                                                          ' below. Stop before cancel makes the last message
                                                                                          ' EndMeas.
                                                                                          f.Btn_LCR_meas.PerformClick()
                                                                                          f.Btn_LCR_meas.PerformClick()
                                                                                          f.Btn_LCR_measstop.PerformClick()
                                                                                          f.Btn_LCR_meascancel.PerformClick()
                                                                                          Return True
                                                                                      End Function)
                                       lcr.AcquirePressingEnterToolStripMenuItem.PerformClick()
                                       dlg.Dispose() : rk.Dispose()
                                   End Sub)
        Assert.Equal(Global.ImpedanceAnalyzerSampleApplication.My.Resources.EndMeas, UiThread.Messages.Last())
        Dim rows = DataRows(IO.File.ReadAllLines(csv), "DATE,TIME", ","c)
        Assert.Equal(2, rows.Count)
        Assert.All(rows, Sub(r) Assert.InRange(Double.Parse(r(3), Globalization.CultureInfo.InvariantCulture) / ExpectedZ(f0), 0.999, 1.001))
    End Sub

    ' A point list with a line of spaces is refused before any file opens; Stop ends a run early.
    <Fact>
    Public Sub SweepStopEndsTheRunEarlyWithTheAbortMessage()
        Dim csv = IO.Path.Combine(folder, "stop.csv")
        Dim refused As String = Nothing
        LcrTest.RunLcr(instrument, Sub(lcr)
                                       Dim dlg = AnswerFileDialog(csv)
                                       Dim sw = UiThread.Watch(Of Form_LCR_Sweep)(Function(f)
                                                                                      ' The second line holds only spaces. The refusal is
                                                                                      ' read from the last message right after the click.
                                                                                      f.Tbx_LCR_sweeppoint_list.Text = "1" & vbCrLf & "   "
                                                                                      f.Btn_LCR_measstart.PerformClick()
                                                                                      refused = UiThread.Messages.Last()
                                                                                      f.Tbx_LCR_sweeppoint_list.Text = "1" & vbCrLf & "2" & vbCrLf & "3" & vbCrLf & "4"
                                                                                      ' Four points with a 1 s wait each give the stopper
                                                                                      ' time to act mid-run.
                                                                                      f.Nbx_LCR_time_point.Value = 1
                                                                                      f.Btn_LCR_measstart.PerformClick()
                                                                                      f.Btn_LCR_meascancel.PerformClick()
                                                                                      Return True
                                                                                  End Function)
                                       ' A second watcher on the same form type polls the progress
                                       ' bar and clicks Stop once it reaches 2, so Stop never
                                       ' comes before two points are done.
                                       Dim stopper = UiThread.Watch(Of Form_LCR_Sweep)(Function(f)
                                                                                           If f.Pgb_LCR_meas.Value < 2 Then Return False
                                                                                           f.Btn_LCR_measstop.PerformClick()
                                                                                           Return True
                                                                                       End Function)
                                       lcr.SweepMeasurementToolStripMenuItem.PerformClick()
                                       dlg.Dispose() : sw.Dispose() : stopper.Dispose()
                                   End Sub)
        Assert.Equal(Global.ImpedanceAnalyzerSampleApplication.My.Resources.PointErr, refused)
        Assert.Equal(Global.ImpedanceAnalyzerSampleApplication.My.Resources.AbortMeas, UiThread.Messages.Last())
        ' Stop lands in the DoEvents after point 2 or in the point delay, which lets point 3 run.
        Dim points = DataRows(IO.File.ReadAllLines(csv), "Frequency", ","c).Select(Function(r) r(0)).ToList()
        ' Take(points.Count) lets the expected sequence match whether two or three points were
        ' written, while still fixing their values and order.
        Assert.Equal({"1", "2", "3"}.Take(points.Count), points)
        Assert.InRange(points.Count, 2, 3)
    End Sub

End Class
