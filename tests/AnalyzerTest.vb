Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>Analyzer mode against the instrument stand-in, through Form_Main's LAN connection.</summary>
Public Class AnalyzerTest

    ''' <summary>
    ''' Each instance gets its own new temporary directory named from a fresh GUID, so files saved
    ''' by one test never collide with another's.
    ''' </summary>
    Private ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "anatest-" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>Connects over LAN from Form_Main, opens the analyzer (Analyzer button), runs body on it, then presses MODE.</summary>
    Private Shared Sub WithAnalyzer(body As Action(Of Form_Analyzer))
        ' The body runs inside the watcher callback, so an assertion failure is kept here and
        ' rethrown after the UI run and the instrument are finished.
        Dim failure As Exception = Nothing
        ' Each test ends with Assert.Empty(UiThread.Messages), so messages left over from an
        ' earlier test must not count.
        UiThread.Messages.Clear()
        Using sim As New Instrument()
            UiThread.Run(Sub()
                             Dim main = ConnectTest.LanMain(sim.Port.ToString())
                             ' The predicate returns False to keep waiting until the sweep column
                             ' header has its bracketed unit, and returns True once the body has
                             ' run.
                             Dim tm = UiThread.Watch(Of Form_Analyzer)(Function(f)
                                                                           ' Load pumps messages while it waits for replies; its InitList names the sweep column last.
                                                                           If Not f.Dgv_ANA.Columns(1).HeaderText.Contains("(") Then Return False
                                                                           Try
                                                                               body(f)
                                                                           Catch ex As Exception
                                                                               failure = ex
                                                                           End Try
                                                                           ' The body may already have closed the analyzer (the
                                                                           ' exit test uses the Exit menu), so MODE is pressed
                                                                           ' only on a form that is still shown.
                                                                           If f.Visible Then f.Btn_ANA_mode.PerformClick()
                                                                           Return True
                                                                       End Function)
                             ' The watcher is registered first so it is already waiting when the
                             ' handler opens the analyzer.
                             UiThread.CallPrivate(main, "Btn_Analyzer_Click", Nothing, EventArgs.Empty)
                             tm.Dispose()
                             main.Dispose()
                         End Sub)
        End Using
        ' The original exception becomes the inner exception, so its stack trace is kept while the
        ' message stays readable.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Shared Function Query(command As String) As String
        Dim reply As String = ""
        ' The reply is passed in to be filled; trimming it lets it be compared with bare strings
        ' such as "ANALYZER".
        Variable.Communication.SendAndReceive(command, reply, Variable.TimeoutDefault)
        Return reply.Trim()
    End Function

    ''' <summary>Set dialog: frequency sweep 1-100 MHz, n points, linear; OK.</summary>
    Private Shared Sub SetSweep(f As Form_Analyzer, n As Integer)
        ' The Set dialog is watched before Btn_ANA_set is clicked, because the click opens it and
        ' it must be filled and confirmed with OK.
        Dim tm = UiThread.Watch(Of Form_Analyzer_Set)(Function(s)
                                                          s.Cbx_ANA_Source.SelectedIndex = 0
                                                          s.Tab_ANA_sweeppoint.SelectedIndex = 0
                                                          s.Tbx_ANA_point1_start.Text = "1"
                                                          s.Tbx_ANA_point1_stop.Text = "100"
                                                          s.Nbx_ANA_point1_num.Value = n
                                                          ' The scale index is looked up by its "LINEAR" text,
                                                          ' so a change in the order of log_linStr does not
                                                          ' break the setting.
                                                          s.Cbx_ANA_point1_scale.SelectedIndex = Array.IndexOf(Variable.log_linStr, "LINEAR")
                                                          s.Btn_ANA_set_OK.PerformClick()
                                                          Return True
                                                      End Function)
        f.Btn_ANA_set.PerformClick()
        tm.Dispose()
    End Sub

    ''' <summary>
    ''' Counts pixels whose ARGB exactly equals the given colour. The area is first clipped to the
    ''' bitmap, so on an 800x600 image the rectangle 0,0,10000,10000 becomes 0,0,800,600. An area
    ''' with no overlap gives 0.
    ''' </summary>
    Private Shared Function CurvePixels(file As String, area As Drawing.Rectangle, color As Drawing.Color) As Integer
        Dim n As Integer = 0
        Using bmp As New Drawing.Bitmap(file)
            area.Intersect(New Drawing.Rectangle(0, 0, bmp.Width, bmp.Height))
            ' Rectangle.Bottom and Right are exclusive, hence the -1 bounds.
            For y = area.Top To area.Bottom - 1
                For x = area.Left To area.Right - 1
                    If bmp.GetPixel(x, y).ToArgb() = color.ToArgb() Then n += 1
                Next
            Next
        End Using
        Return n
    End Function

    <Fact>
    Public Sub LoadSwitchesToAnalyzerAndRestoresMeasValOnExit()
        WithAnalyzer(Sub(f)
                         Assert.Equal("ANALYZER", Query(":MODE?"))
                         ' While the analyzer is open MEAS:VAL reads 6. The previous value, 18, is
                         ' kept in saveMeasureValid and must be sent back on exit.
                         Assert.Equal("6", Query(":MEAS:VAL?"))
                         Assert.Equal("SEQUENTIAL", Query(":SWE:TRIG?"))
                         Assert.Equal("18", f.saveMeasureValid)
                         Assert.True(f.Tab_ANA.TabPages.Contains(f.TabPage1))
                         ' Exit hides the form, so WithAnalyzer skips pressing MODE afterwards.
                         f.ExitAnalyzerToolStripMenuItem.PerformClick()
                         Assert.Equal("18", Query(":MEAS:VAL?"))
                     End Sub)
        Assert.Empty(UiThread.Messages)
    End Sub

    <Fact>
    Public Sub SetSendsSweepAndTrigDrawsAndListsEveryPointRising()
        WithAnalyzer(Sub(f)
                         SetSweep(f, 51)
                         ' The reply is comma separated: field 0 is the start in Hz (1 MHz gives
                         ' 1000000) and field 2 is the point count.
                         Dim reply = Query(":LIST:STAR:STOP?").Split(","c)
                         Assert.Equal(1000000.0, Double.Parse(reply(0), Globalization.CultureInfo.InvariantCulture))
                         Assert.Equal(51, CInt(reply(2)))
                         f.Btn_ANA_trig.PerformClick()
                         Dim pts = f.Chart1.Series("Series1").Points
                         Assert.Equal(51, Variable.sweepcount)
                         Assert.Equal(51, pts.Count)
                         Assert.Equal(51, f.Dgv_ANA.Rows.Count)
                         ' Chart X values are in MHz and must rise strictly. With 51 linear points
                         ' from 1 to 100 the step is 99/50 = 1.98.
                         For i = 1 To pts.Count - 1
                             Assert.True(pts(i).XValue > pts(i - 1).XValue)
                         Next
                         Assert.Equal(1.0, pts(0).XValue, 6)
                         Assert.Equal(100.0, pts(50).XValue, 6)
                     End Sub)
        Assert.Empty(UiThread.Messages)
    End Sub

    <Fact>
    Public Sub ScaleFitsTheYAxesAndGraphSettingSwitchesAxesAndResets()
        WithAnalyzer(Sub(f)
                         f.Btn_ANA_trig.PerformClick()
                         f.Btn_ANA_scale.PerformClick()
                         Dim y = f.Chart1.ChartAreas("ChartArea1").AxisY
                         ' After Scale the Y axis must lie strictly outside the measured range
                         ' held in para1_min and para1_max.
                         Assert.True(y.Minimum < Variable.para1_min AndAlso y.Maximum > Variable.para1_max)
                         Dim states As New List(Of String)
                         ' The first entry records log X, the Y major grid and Series1 after the
                         ' three combo changes. The second records them after Reset, which should
                         ' restore linear X, the grid and scale index 0.
                         Dim tm = UiThread.Watch(Of Form_Analyzer_Graph)(Function(g)
                                                                             Dim a = f.Chart1.ChartAreas("ChartArea1")
                                                                             g.Cbx_ANA_Graph_x_scale.SelectedIndex = 1
                                                                             g.Cbx_ANA_Graph_y_para1_grid.SelectedIndex = 1
                                                                             g.Cbx_ANA_Graph_y_para1_view.SelectedIndex = 1
                                                                             states.Add(a.AxisX.IsLogarithmic & " " & a.AxisY.MajorGrid.Enabled & " " & f.Chart1.Series("Series1").Enabled)
                                                                             g.Btn_ANA_set_reset.PerformClick()
                                                                             states.Add(a.AxisX.IsLogarithmic & " " & a.AxisY.MajorGrid.Enabled & " " & g.Cbx_ANA_Graph_x_scale.SelectedIndex)
                                                                             g.Btn_ANA_set_OK.PerformClick()
                                                                             Return True
                                                                         End Function)
                         f.GraphSetToolStripMenuItem.PerformClick()
                         tm.Dispose()
                         Assert.Equal({"True False False", "False True 0"}, states)
                     End Sub)
        Assert.Empty(UiThread.Messages)
    End Sub

    ' Every model's frequency defaults put the centre midway between start and stop.
    <Fact>
    Public Sub FrequencySweepDefaultsCentreBetweenStartAndStop()
        ' The global model is saved here and put back at the end, so later tests still see the
        ' default model.
        Dim saved = Variable.Model
        For Each m In {Variable._MODEL.ZC7_IM7580A, Variable._MODEL.ZC7_IM7581, Variable._MODEL.ZC7_IM7583, Variable._MODEL.ZC7_IM7585, Variable._MODEL.ZC7_IM7587}
            Variable.Model = m
            Variable_lib.InitSweepPoint(Variable._SWEEPMAIN_IM758X.FREQ)
            Dim d = Variable.Sweep_IM758X(Variable._SWEEPMAIN_IM758X.FREQ)
            ' The centre must be the exact midpoint; for example, start 1 and stop 100 give 50.5.
            Assert.Equal((d.sweep1_start + d.sweep1_stop) / 2, d.sweep2_center)
        Next
        Variable.Model = saved
    End Sub

    ' The graph tab saves the chart as the chosen image type, the list tab (Save As) the CSV; with
    ' segment sweep on the graph tab is gone and Save writes the list.
    <Fact>
    Public Sub SaveWritesTheGraphAsPngAndTheListAsCsv()
        ' There are three outputs: the graph image, the list saved from the list tab, and the Save
        ' result while segment sweep is on.
        Dim png = IO.Path.Combine(folder, "graph.png"), csv = IO.Path.Combine(folder, "list.csv"), seg = IO.Path.Combine(folder, "seg.csv")
        Dim color As Drawing.Color, rows As Integer
        WithAnalyzer(Sub(f)
                         f.Btn_ANA_trig.PerformClick()
                         rows = Variable.sweepcount
                         color = f.Chart1.Series("Series1").Color
                         ' Filter index 4 is the choice the PNG format check further down relies
                         ' on.
                         f.SaveFileDialog.FilterIndex = 4
                         ' The helper answers the next file dialog with this path; it is disposed
                         ' once the click returns so it cannot answer a later dialog.
                         Dim dlg = DataTest.AnswerFileDialog(png)
                         f.Btn_ANA_save.PerformClick()
                         dlg.Dispose()
                         f.Tab_ANA.SelectedTab = f.TabPage2
                         dlg = DataTest.AnswerFileDialog(csv)
                         f.SaveAsToolStripMenuItem.PerformClick()
                         dlg.Dispose()
                         f.Tab_ANA.SelectedTab = f.TabPage1
                         Variable.segmentsweep = Variable._SEGMENTSWEEP.SEGON
                         ' InitSet is rerun so the form reacts to segment sweep being on, which
                         ' removes the graph tab; Save then writes the list.
                         UiThread.CallPrivate(f, "InitSet")
                         dlg = DataTest.AnswerFileDialog(seg)
                         f.Btn_ANA_save.PerformClick()
                         dlg.Dispose()
                     End Sub)
        Using img = Drawing.Image.FromFile(png)
            Assert.Equal(Drawing.Imaging.ImageFormat.Png.Guid, img.RawFormat.Guid)
        End Using
        ' More than 50 pixels in the series colour show that the curve was actually drawn into the
        ' saved image.
        Assert.True(CurvePixels(png, New Drawing.Rectangle(0, 0, 10000, 10000), color) > 50)
        Dim lines = IO.File.ReadAllLines(csv)
        ' One header line plus one line per sweep point.
        Assert.Equal(rows + 1, lines.Length)
        Assert.StartsWith("No.,", lines(0))
        ' With segment sweep on, Save must produce exactly the same CSV as Save As from the list
        ' tab.
        Assert.Equal(lines, IO.File.ReadAllLines(seg))
        Assert.Empty(UiThread.Messages)
    End Sub

End Class
