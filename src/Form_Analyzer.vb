' Runs the analyzer screen. On load it puts the instrument into a fixed command and sweep state.
' Each trigger then reads one comma-separated sweep reply into the shared Variable.SweepMeas table
' and redraws a chart and a grid from it. ModelIM758X models carry four parameter slots per sweep
' point and use three chart areas; every other model carries two slots and uses ChartArea1 only,
' so most methods branch on Variable.Model. DrawGraph must run after GetMeasureData, because it
' records the para1..para4 min/max values that CalcGraphPosY uses when the scale button is
' pressed. The save commands write either the chart image or the list as CSV, and closing the form
' writes back the measurement setting remembered at load.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Globalization

Public Class Form_Analyzer

#Region " Constants and Variables"

    ''' <summary>
    ''' Chooses one of the two color schemes that SetupGraph builds; Load asks for BLACK.
    ''' </summary>
    Private Enum BACKGROUNDMODE
        WHITE
        BLACK
    End Enum

    ''' <summary>
    ''' Holds the Variable.MeasureValid value read at load so that FormClosed can write it back. It
    ''' stays empty when GetMeasVal returns False, and an empty value means nothing is restored on
    ''' close.
    ''' </summary>
    Public saveMeasureValid As String = ""
    ''' <summary>
    ''' Display switches for indexes 0 to 3, read on every redraw. A series is enabled only when its
    ''' switch is True and the matching Variable.para slot is non-zero. On models outside
    ''' ModelIM758X, switch 1 governs the trace for para(2), and switches 2 and 3 are not read.
    ''' </summary>
    Public disp_para(3) As Boolean

    ''' <summary>
    ''' Y-axis lower limits captured by SaveGraphScale. Index 0 is ChartArea1 AxisY, 1 is ChartArea1
    ''' AxisY2, 2 is ChartArea2 AxisY and 3 is ChartArea2 AxisY2. LoadGraphScale applies 2 and 3 to
    ''' ChartArea3 as well.
    ''' </summary>
    Private GraphMinimumScale(3) As Double
    ''' <summary>
    ''' Upper limits paired index by index with GraphMinimumScale, filled and read by the same two
    ''' methods.
    ''' </summary>
    Private GraphMaximumScale(3) As Double

    ''' <summary>
    ''' Smallest lower limit CalcGraphPosY allows on a logarithmic Y axis. It replaces any lower
    ''' limit that the margin would push to zero or below, because a log axis cannot start there.
    ''' AUTOSCALE_MARGIN below is the fraction used for the logarithmic margins, and DrawGraph also
    ''' reuses it as a label interval.
    ''' </summary>
    Private Const GRAPH_MINIMUM As Double = 1.0E-16

    'アナライザ表示での自動スケール調整時のマージン
    Private Const AUTOSCALE_MARGIN As Double = 0.4

#End Region

    ''' <summary>
    ''' Order matters here. The data format, long format and header settings are sent first, before
    ''' anything is read; GetMeasureData later splits the measurement reply on commas. The
    ''' measurement setting is saved before SetMeasVal overwrites it. Only once the instrument state
    ''' is fixed are the sweep table, display switches, colors, axes, list and series reset. InitSet
    ''' runs last because it may remove the graph tab.
    ''' </summary>
    Private Sub Form_Analyzer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' set icon.
        Me.Icon = If(Variable_lib.IsModel35XX(), My.Resources.LCR, My.Resources.ANA)

        'フォームのカーソルタイプを退避
        Dim tmpcursor As System.Windows.Forms.Cursor = Me.Cursor

        Call Variable.CheckCommandErr()

        ' ASCII data format, long format off and header off are sent together, ahead of the mode
        ' and item settings.
        Call Variable_lib.SetDataFormat(_DATAFORMAT.ASCII)
        Call Variable_lib.SetLongFormat(_OFF)
        Call Variable_lib.SetHeader(_OFF)
        Call Variable_lib.SetMode(Variable.modeStr(1))
        Call Variable_lib.SetMeasItem(0, 0, 0)
        ' Variable.MeasureValid is copied only when GetMeasVal returns True. Otherwise
        ' saveMeasureValid keeps its empty initial value and FormClosed sends nothing.
        If Variable_lib.GetMeasVal() = True Then
            'アナライザ終了時に使うので///
            saveMeasureValid = Variable.MeasureValid
        End If

        ' OrElse short-circuits, so Reset is attempted only for models outside the 75XX group. For
        ' 75XX models, or when Reset returns False, the state is built with SyncANAset instead.
        ' The wait cursor is set only on this path, and the cursor saved at the top of Load undoes
        ' it at the end.
        If Variable_lib.IsModel75XX() OrElse Not Variable_lib.Reset() Then
            'Reset出来ない本体の場合プリセット状態を作り出す
            Me.Cursor = Cursors.WaitCursor
            Call Variable_lib.SyncANAset()
            Call Variable_lib.SetSweepTrig(Variable._SWEEPTRIG.SEQUENTIAL)
        Else
            ' Reset ran after the SetMode call above, so the mode is sent again on this path
            ' before the sweep trigger is set.
            Call Variable_lib.SetMode(Variable.modeStr(1))
            Call Variable_lib.SetSweepTrig(Variable._SWEEPTRIG.SEQUENTIAL)
        End If

        ' Both branches end here, so ForceANAset and SetMeasVal run for every model, whether or
        ' not Reset succeeded.
        Call Variable_lib.ForceANAset()
        Call Variable_lib.SetMeasVal("6")

        'スイープ測定データテーブルを初期化
        Call InitSweepMeas()

        'アナライザ初期化
        Call InitDispPara()
        ' Besides colors, SetupGraph clears the cursor and zoom on all three areas. ResetGraphset
        ' then sets axis limits, formats and series colors on top of that.
        Call SetupGraph(BACKGROUNDMODE.BLACK)

        'スケール・カーソル、ディスプレイ変更などの機能
        Call ResetGraphset()

        'グラフ枠描画
        Call InitGraph()

        'リスト枠描画
        Call InitList()

        ' All six series are emptied so nothing from an earlier session shows before the first
        ' trigger. Series5 and Series6 receive copies of the Series3 and Series4 data in
        ' DrawGraph.
        Chart1.Series("Series1").Points.Clear()
        Chart1.Series("Series2").Points.Clear()
        Chart1.Series("Series3").Points.Clear()
        Chart1.Series("Series4").Points.Clear()
        Chart1.Series("Series5").Points.Clear()
        Chart1.Series("Series6").Points.Clear()

        ' Runs after all chart setup because it may remove the tab that holds the chart.
        Call InitSet()

        'フォームのカーソルタイプを戻す
        Me.Cursor = tmpcursor
    End Sub

    ''' <summary>
    ''' Applies the segment-sweep rules: the settings button is enabled only when
    ''' Variable.segmentsweep is 0, and when it is exactly 1 the graph tab is dropped. TabPage2 is
    ''' selected before TabPage1 is removed so that the visible page is never the one being taken
    ''' away. Once TabPage1 is gone, SelectedTab can no longer be TabPage1, so both save commands
    ''' take the CSV branch.
    ''' </summary>
    Private Sub InitSet()
        Me.Btn_ANA_set.Enabled = Me.IsEnableEditor()
        If Not Me.IsEnableGraph() Then
            Me.Tab_ANA.SelectedTab = Me.TabPage2
            Me.Tab_ANA.TabPages.Remove(Me.TabPage1)
        End If
    End Sub

    ''' <summary>
    ''' Validates the Editor.
    ''' </summary>
    ''' <returns>If flag is True, Editor is Enabled. Flag is False, Disabled.</returns>
    ''' <remarks>Segment Sweep == 0 : true, other than 0 : false</remarks>
    Private Function IsEnableEditor() As Boolean
        ' Any non-zero segmentsweep disables the editor, while IsEnableGraph reacts only to 1. A
        ' value of 2 therefore keeps the graph tab but leaves the settings button off.
        Return If(Variable.segmentsweep = 0, True, False)

    End Function

    ''' <summary>
    ''' Validates the Graph.
    ''' </summary>
    ''' <returns>If flag is True, Graph is Enabled. Flag is False, Disabled.</returns>
    ''' <remarks>Segment Sweep != 1 : true, Segment Sweep == 1 : false</remarks>
    Private Function IsEnableGraph() As Boolean
        Return If(Variable.segmentsweep = 1, False, True)

    End Function

    ''' <summary>
    ''' Zeroes every entry of the shared Variable.SweepMeas array over its full allocated length,
    ''' not just the configured sweep count. It also resets sweepcount, so DrawGraph's log checks,
    ''' CalcGraphPosY and SaveList treat the table as empty until GetMeasureData counts new points.
    ''' Load calls it before the first trigger, and GetMeasureData calls it after each successful
    ''' read.
    ''' </summary>
    Public Sub InitSweepMeas()
        Dim idxSweepMeas As Integer
        For idxSweepMeas = 0 To Variable.SweepMeas.Length - 1
            Variable.SweepMeas(idxSweepMeas).point = 0.0F
            Variable.SweepMeas(idxSweepMeas).para1 = 0.0F
            Variable.SweepMeas(idxSweepMeas).para2 = 0.0F
            ' para3 and para4 are cleared only for ModelIM758X, the only models for which
            ' GetMeasureData fills them.
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    Variable.SweepMeas(idxSweepMeas).para3 = 0.0F
                    Variable.SweepMeas(idxSweepMeas).para4 = 0.0F
                Case Else
                    'Nothing.
            End Select
        Next

        ' A zero sweepcount is what makes CalcGraphPosY skip all fitting and SaveList write only
        ' its header.
        Variable.sweepcount = 0

    End Sub

    ''' <summary>
    ''' Paints the chart and the first three chart areas (indexes 0 to 2) in one of two schemes. On
    ''' each area it also hides the X cursor by setting its position to NaN and drops any zoom. In
    ''' both schemes the X and X2 scroll-bar lines stay black, while other axis lines, grids, ticks,
    ''' labels and titles take the scheme's foreground color. The legend and areas are transparent
    ''' so the chart background shows through.
    ''' </summary>
    Private Sub SetupGraph(ByVal bgMode As BACKGROUNDMODE)
        Dim ch As Integer

        Select Case bgMode
            Case BACKGROUNDMODE.WHITE
                Chart1.BackColor = Color.White
                Chart1.Legends("Legend1").BackColor = Color.Transparent
                Chart1.Legends("Legend1").ForeColor = Color.Black

                For ch = 0 To 2
                    Chart1.ChartAreas(ch).BackColor = Color.Transparent
                    Chart1.ChartAreas(ch).CursorX.Position = Double.NaN
                    ' ZoomReset(0) drops every stored zoom level, so the X view returns to the
                    ' whole axis.
                    Chart1.ChartAreas(ch).AxisX.ScaleView.ZoomReset(0)
                    Chart1.ChartAreas(ch).AxisX.LabelStyle.ForeColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.MajorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.MajorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.MinorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.MinorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.ScrollBar.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.TitleForeColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.LabelStyle.ForeColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.MajorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.MajorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.MinorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.MinorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.ScrollBar.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.TitleForeColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY.LabelStyle.ForeColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY.MajorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY.MajorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY.MinorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY.MinorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY.TitleForeColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY2.LabelStyle.ForeColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY2.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY2.MajorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY2.MajorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY2.MinorGrid.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY2.MinorTickMark.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisY2.TitleForeColor = Color.Black
                Next
            Case BACKGROUNDMODE.BLACK
                Chart1.BackColor = Color.FromArgb(&H8, &H4, &H8)
                Chart1.Legends("Legend1").BackColor = Color.Transparent
                Chart1.Legends("Legend1").ForeColor = Color.White

                ' Same property list as the WHITE case, with white foregrounds over the dark chart
                ' background.
                For ch = 0 To 2
                    Chart1.ChartAreas(ch).BackColor = Color.Transparent
                    Chart1.ChartAreas(ch).CursorX.Position = Double.NaN
                    Chart1.ChartAreas(ch).AxisX.ScaleView.ZoomReset(0)
                    Chart1.ChartAreas(ch).AxisX.LabelStyle.ForeColor = Color.White
                    Chart1.ChartAreas(ch).AxisX.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX.MajorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX.MajorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX.MinorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX.MinorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX.ScrollBar.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX.TitleForeColor = Color.White
                    Chart1.ChartAreas(ch).AxisX2.LabelStyle.ForeColor = Color.White
                    Chart1.ChartAreas(ch).AxisX2.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX2.MajorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX2.MajorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX2.MinorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX2.MinorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisX2.ScrollBar.LineColor = Color.Black
                    Chart1.ChartAreas(ch).AxisX2.TitleForeColor = Color.White
                    Chart1.ChartAreas(ch).AxisY.LabelStyle.ForeColor = Color.White
                    Chart1.ChartAreas(ch).AxisY.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY.MajorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY.MajorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY.MinorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY.MinorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY.TitleForeColor = Color.White
                    Chart1.ChartAreas(ch).AxisY2.LabelStyle.ForeColor = Color.White
                    Chart1.ChartAreas(ch).AxisY2.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY2.MajorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY2.MajorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY2.MinorGrid.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY2.MinorTickMark.LineColor = Color.White
                    Chart1.ChartAreas(ch).AxisY2.TitleForeColor = Color.White
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Turns on the display switches the model can use: indexes 0 and 1 for every model, plus 2 and
    ''' 3 for ModelIM758X. For other models indexes 2 and 3 keep their earlier value (False on a new
    ''' form). Those paths read only switches 0 and 1.
    ''' </summary>
    Private Sub InitDispPara()
        Me.disp_para(0) = True
        Me.disp_para(1) = True
        ' The same five ModelIM758X members appear in every model branch of this form. Adding a
        ' model to the group means updating each of these Select Case lists.
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                Me.disp_para(2) = True
                Me.disp_para(3) = True
            Case Else
                'Nothing.
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes legend text and clears zoom and cursor. It leaves enabled flags, colors and
    ''' logarithmic settings alone. DrawGraph calls it first on every redraw, so a logarithmic scale
    ''' chosen by the user survives a new sweep; ResetGraphset, by contrast, turns logarithmic axes
    ''' back to linear.
    ''' </summary>
    Public Sub InitGraph()
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                ' Legend text is the parameter label followed by GetParaUnitStr2's unit string for
                ' that slot. On ModelIM758X, Series1 shows para(0), Series3 para(1), Series2
                ' para(2) and Series4 para(3); the same pairing is used when enabling, coloring
                ' and tooltipping.
                Chart1.Series("Series1").LegendText = Variable.paralabel_Ana_IM758X(Variable.para(0)) & Variable_lib.GetParaUnitStr2(Variable.para(0))
                Chart1.Series("Series3").LegendText = Variable.paralabel_Ana_IM758X(Variable.para(1)) & Variable_lib.GetParaUnitStr2(Variable.para(1))
                Chart1.Series("Series2").LegendText = Variable.paralabel_Ana_IM758X(Variable.para(2)) & Variable_lib.GetParaUnitStr2(Variable.para(2))
                Chart1.Series("Series4").LegendText = Variable.paralabel_Ana_IM758X(Variable.para(3)) & Variable_lib.GetParaUnitStr2(Variable.para(3))
            ' Other models label only Series1 (para(0)) and Series2 (para(2)) and blank the other
            ' two legends. para(1) and para(3) are not read on this path.
            Case Else
                Chart1.Series("Series1").LegendText = Variable.paralabel_All(Variable.para(0)) & Variable_lib.GetParaUnitStr2(Variable.para(0))
                Chart1.Series("Series2").LegendText = Variable.paralabel_All(Variable.para(2)) & Variable_lib.GetParaUnitStr2(Variable.para(2))
                Chart1.Series("Series3").LegendText = ""
                Chart1.Series("Series4").LegendText = ""
        End Select

        ' Zoom is cleared only on the X axes; Y ranges are handled by ResetGraphset, DrawGraph and
        ' CalcGraphPosY.
        Chart1.ChartAreas("ChartArea1").AxisX.ScaleView.ZoomReset(0)

        ' For other models only ChartArea1 is touched, because DrawGraph keeps ChartArea2 and
        ' ChartArea3 hidden for them.
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                Chart1.ChartAreas("ChartArea2").AxisX.ScaleView.ZoomReset(0)
                Chart1.ChartAreas("ChartArea3").AxisX.ScaleView.ZoomReset(0)
            Case Else
                'Nothing.
        End Select
        ' NaN takes the cursor line off the chart. The CursorPositionChanged handler returns early
        ' on NaN, so no lookup runs for a hidden cursor.
        Chart1.ChartAreas("ChartArea1").CursorX.Position = Double.NaN
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                Chart1.ChartAreas("ChartArea2").CursorX.Position = Double.NaN
            Case Else
                'Nothing.
        End Select

    End Sub

    ''' <summary>
    ''' Returns all three chart areas to automatic, linear scaling and applies the per-model axis
    ''' layout, label formats, series switches and series colors. Writing NaN to Minimum and Maximum
    ''' hands the range back to the chart's automatic scaling. Unlike InitGraph, it switches every
    ''' axis to linear, so calling it discards any logarithmic choice.
    ''' </summary>
    Public Sub ResetGraphset()
        Chart1.ChartAreas("ChartArea1").CursorX.Position = Double.NaN
        Chart1.ChartAreas("ChartArea2").CursorX.Position = Double.NaN

        ' X and Y limits of all three areas are released here, before the model branch decides
        ' formats and colors.
        Chart1.ChartAreas("ChartArea1").AxisX.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisX.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisX.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisX.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisX.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisX.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisY.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisY.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisY2.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisY2.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY2.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY2.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY2.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY2.Maximum = Double.NaN

        Select Case Variable.Model
            ' In both branches ChartArea1 carries the X grid and ticks by default; DrawGraph moves
            ' the grid, ticks and labels to ChartArea2 when ChartArea1 is hidden.
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                ' X軸系を変更
                Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea2").AxisX.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea3").AxisX.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisX.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisX.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisX.MajorTickMark.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisX.MajorTickMark.Enabled = 0
                ' X labels are whole numbers (F0) when the axis counts steps. Otherwise they use
                ' two decimals (F2) on ModelIM758X and G5 on other models: 1.5 shows as 1.50 with
                ' F2 and as 1.5 with G5, and step 3 shows as 3.
                If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                    Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Format = "F0"
                    Chart1.ChartAreas("ChartArea2").AxisX.LabelStyle.Format = "F0"
                    Chart1.ChartAreas("ChartArea3").AxisX.LabelStyle.Format = "F0"
                Else
                    Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Format = "F2"
                    Chart1.ChartAreas("ChartArea2").AxisX.LabelStyle.Format = "F2"
                    Chart1.ChartAreas("ChartArea3").AxisX.LabelStyle.Format = "F2"
                End If

                Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea3").AxisY.IsLogarithmic = 0
                ' Y grid lines appear in ChartArea1 and ChartArea2 but not ChartArea3, and Y tick
                ' marks in ChartArea1 and ChartArea3. G4 keeps four significant digits, so 123456
                ' shows as 1.235E+05 and 0.5 as 0.5.
                Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisY.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea3").AxisY.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea1").AxisY.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisY.MajorTickMark.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisY.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea1").AxisY.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea2").AxisY.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea3").AxisY.LabelStyle.Format = "G4"

                Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea3").AxisY2.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisY2.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea3").AxisY2.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea1").AxisY2.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisY2.MajorTickMark.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisY2.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea1").AxisY2.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea2").AxisY2.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea3").AxisY2.LabelStyle.Format = "G4"

                ' A trace is on only when its display switch is True and a parameter is assigned
                ' to its slot (non-zero code). The If yields 1 or 0, which the Boolean Enabled
                ' property takes as True or False.
                Chart1.Series("Series1").Enabled = If(Me.disp_para(0) And Variable.para(0) <> 0, 1, 0)
                ' Stored colors outside 1 to 25 count as unset and fall back to a fixed default
                ' for each trace: LimeGreen, Orange, Yellow and Cyan in slot order. Values inside
                ' the range go through Functions.GraphColorToColor; for example, graphcolor(0) = 0
                ' gives LimeGreen.
                If Variable.graphcolor(0) < 1 Or Variable.graphcolor(0) > 25 Then
                    '色が設定されていない場合
                    Chart1.Series("Series1").Color = Color.LimeGreen
                Else
                    Chart1.Series("Series1").Color = Functions.GraphColorToColor(Variable.graphcolor(0))
                End If
                ' Each Y axis paints its labels in the color of the trace it scales: Series1 on
                ' ChartArea1 AxisY, Series3 on ChartArea3 AxisY, Series2 on ChartArea1 AxisY2 and
                ' Series4 on ChartArea3 AxisY2.
                Chart1.ChartAreas("ChartArea1").AxisY.LabelStyle.ForeColor = Chart1.Series("Series1").Color

                Chart1.Series("Series3").Enabled = If(Me.disp_para(1) And Variable.para(1) <> 0, 1, 0)
                ' Series5 is switched with Series3 (and Series6 with Series4) because DrawGraph
                ' adds the same points to each pair.
                Chart1.Series("Series5").Enabled = Chart1.Series("Series3").Enabled
                If Variable.graphcolor(1) < 1 Or Variable.graphcolor(1) > 25 Then
                    '色が設定されていない場合
                    Chart1.Series("Series3").Color = Color.Orange
                Else
                    Chart1.Series("Series3").Color = Functions.GraphColorToColor(Variable.graphcolor(1))
                End If
                Chart1.ChartAreas("ChartArea3").AxisY.LabelStyle.ForeColor = Chart1.Series("Series3").Color

                Chart1.Series("Series2").Enabled = If(Me.disp_para(2) And Variable.para(2) <> 0, 1, 0)
                If Variable.graphcolor(2) < 1 Or Variable.graphcolor(2) > 25 Then
                    '色が設定されていない場合
                    Chart1.Series("Series2").Color = Color.Yellow
                Else
                    Chart1.Series("Series2").Color = Functions.GraphColorToColor(Variable.graphcolor(2))
                End If
                Chart1.ChartAreas("ChartArea1").AxisY2.LabelStyle.ForeColor = Chart1.Series("Series2").Color

                Chart1.Series("Series4").Enabled = If(Me.disp_para(3) And Variable.para(3) <> 0, 1, 0)
                Chart1.Series("Series6").Enabled = Chart1.Series("Series4").Enabled
                If Variable.graphcolor(3) < 1 Or Variable.graphcolor(3) > 25 Then
                    '色が設定されていない場合
                    Chart1.Series("Series4").Color = Color.Cyan
                Else
                    Chart1.Series("Series4").Color = Functions.GraphColorToColor(Variable.graphcolor(3))
                End If
                Chart1.ChartAreas("ChartArea3").AxisY2.LabelStyle.ForeColor = Chart1.Series("Series4").Color

            ' Other models get the same axis layout but use G5 X labels and the fixed colors
            ' LimeGreen and Orange, without consulting graphcolor. Series3 to Series6 are switched
            ' off.
            Case Else
                ' X軸系を変更
                Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea2").AxisX.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea3").AxisX.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisX.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisX.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisX.MajorTickMark.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisX.MajorTickMark.Enabled = 0
                ' In step-index mode the X values plotted are 1, 2, 3 and so on, hence the
                ' whole-number format.
                If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                    Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Format = "F0"
                    Chart1.ChartAreas("ChartArea2").AxisX.LabelStyle.Format = "F0"
                    Chart1.ChartAreas("ChartArea3").AxisX.LabelStyle.Format = "F0"
                Else
                    Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Format = "G5"
                    Chart1.ChartAreas("ChartArea2").AxisX.LabelStyle.Format = "G5"
                    Chart1.ChartAreas("ChartArea3").AxisX.LabelStyle.Format = "G5"
                End If

                Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea3").AxisY.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisY.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea3").AxisY.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea1").AxisY.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisY.MajorTickMark.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisY.MajorTickMark.Enabled = 0
                Chart1.ChartAreas("ChartArea1").AxisY.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea2").AxisY.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea3").AxisY.LabelStyle.Format = "G4"

                Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea3").AxisY2.IsLogarithmic = 0
                Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled = 1
                Chart1.ChartAreas("ChartArea2").AxisY2.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea3").AxisY2.MajorGrid.Enabled = 0
                Chart1.ChartAreas("ChartArea1").AxisY2.MajorTickMark.Enabled = 1
                Chart1.ChartAreas("ChartArea1").AxisY2.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea2").AxisY2.LabelStyle.Format = "G4"
                Chart1.ChartAreas("ChartArea3").AxisY2.LabelStyle.Format = "G4"

                ' Only two traces exist here, both scaled in ChartArea1: Series1 on AxisY and
                ' Series2 on AxisY2.
                Chart1.Series("Series1").Enabled = If(Me.disp_para(0) And Variable.para(0) <> 0, 1, 0)
                Chart1.Series("Series1").Color = Color.LimeGreen
                Chart1.ChartAreas("ChartArea1").AxisY.LabelStyle.ForeColor = Chart1.Series("Series1").Color

                ' Series2 is gated by display switch 1 but shows slot 2, because on these models
                ' the second trace is the parameter in para(2).
                Chart1.Series("Series2").Enabled = If(Me.disp_para(1) And Variable.para(2) <> 0, 1, 0)
                Chart1.Series("Series2").Color = Color.Orange
                Chart1.ChartAreas("ChartArea1").AxisY2.LabelStyle.ForeColor = Chart1.Series("Series2").Color
                Chart1.Series("Series3").Enabled = 0
                Chart1.Series("Series5").Enabled = 0
                Chart1.Series("Series4").Enabled = 0
                Chart1.Series("Series6").Enabled = 0

        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from Variable.SweepMeas. It refreshes legends, decides which series and
    ''' chart areas show, and falls back from logarithmic to linear where the data check fails. It
    ''' then sets the X range, plots each valid point and records the min/max of every parameter in
    ''' Variable.para1_min..para4_max for CalcGraphPosY. para_data marks, per parameter, whether a
    ''' first valid value has been seen, so min and max start from real data instead of the
    ''' placeholders.
    ''' </summary>
    Public Sub DrawGraph()
        Dim para_data(3) As Boolean
        'グラフ再描画
        Call InitGraph()
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                ' Enabled flags are recomputed because InitGraph does not set them, and the area
                ' layout below reads them.
                Chart1.Series("Series1").Enabled = If(Me.disp_para(0) And Variable.para(0) <> 0, 1, 0)
                Chart1.Series("Series3").Enabled = If(Me.disp_para(1) And Variable.para(1) <> 0, 1, 0)
                Chart1.Series("Series5").Enabled = Chart1.Series("Series3").Enabled
                Chart1.Series("Series2").Enabled = If(Me.disp_para(2) And Variable.para(2) <> 0, 1, 0)
                Chart1.Series("Series4").Enabled = If(Me.disp_para(3) And Variable.para(3) <> 0, 1, 0)
                Chart1.Series("Series6").Enabled = Chart1.Series("Series4").Enabled

                ' ChartArea1 goes with the Series1/Series2 pair, and ChartArea2 with ChartArea3 go
                ' with the Series3/Series4 pair. With both pairs on, all three areas show and the
                ' scroll bar and user cursor sit on ChartArea1. The cursor and scroll bar move to
                ' ChartArea2 only when ChartArea1 is hidden.
                If (Chart1.Series("Series1").Enabled Or Chart1.Series("Series2").Enabled) And (Chart1.Series("Series3").Enabled Or Chart1.Series("Series4").Enabled) Then
                    Chart1.ChartAreas("ChartArea1").Visible = 1
                    Chart1.ChartAreas("ChartArea2").Visible = 1
                    Chart1.ChartAreas("ChartArea3").Visible = 1
                    Chart1.ChartAreas("ChartArea1").AxisX.ScrollBar.Enabled = 1
                    Chart1.ChartAreas("ChartArea2").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserEnabled = True
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = True
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserSelectionEnabled = False

                ElseIf Chart1.Series("Series1").Enabled Or Chart1.Series("Series2").Enabled Then
                    Chart1.ChartAreas("ChartArea1").Visible = 1
                    Chart1.ChartAreas("ChartArea2").Visible = 0
                    Chart1.ChartAreas("ChartArea3").Visible = 0
                    Chart1.ChartAreas("ChartArea1").AxisX.ScrollBar.Enabled = 1
                    Chart1.ChartAreas("ChartArea2").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserEnabled = True
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = True
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserSelectionEnabled = False

                ElseIf Chart1.Series("Series3").Enabled Or Chart1.Series("Series4").Enabled Then
                    Chart1.ChartAreas("ChartArea1").Visible = 0
                    Chart1.ChartAreas("ChartArea2").Visible = 1
                    Chart1.ChartAreas("ChartArea3").Visible = 1
                    Chart1.ChartAreas("ChartArea1").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea2").AxisX.ScrollBar.Enabled = 1
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserEnabled = True
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserSelectionEnabled = True

                Else
                    Chart1.ChartAreas("ChartArea1").Visible = 0
                    Chart1.ChartAreas("ChartArea2").Visible = 0
                    Chart1.ChartAreas("ChartArea3").Visible = 0
                    Chart1.ChartAreas("ChartArea1").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea2").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserSelectionEnabled = False

                End If
            ' Other models use ChartArea1 alone and show it when either of its two traces is on.
            Case Else
                Chart1.Series("Series1").Enabled = If(Me.disp_para(0) And Variable.para(0) <> 0, 1, 0)
                Chart1.Series("Series2").Enabled = If(Me.disp_para(1) And Variable.para(2) <> 0, 1, 0)

                If Chart1.Series("Series1").Enabled Or Chart1.Series("Series2").Enabled Then
                    Chart1.ChartAreas("ChartArea1").Visible = 1
                    Chart1.ChartAreas("ChartArea2").Visible = 0
                    Chart1.ChartAreas("ChartArea3").Visible = 0
                    Chart1.ChartAreas("ChartArea1").AxisX.ScrollBar.Enabled = 1
                    Chart1.ChartAreas("ChartArea2").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserEnabled = True
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = True
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserSelectionEnabled = False
                Else
                    Chart1.ChartAreas("ChartArea1").Visible = 0
                    Chart1.ChartAreas("ChartArea2").Visible = 0
                    Chart1.ChartAreas("ChartArea3").Visible = 0
                    Chart1.ChartAreas("ChartArea1").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea2").AxisX.ScrollBar.Enabled = 0
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserEnabled = False
                    Chart1.ChartAreas("ChartArea2").CursorX.IsUserSelectionEnabled = False
                End If
        End Select

        ' Exactly one area shows the X grid, ticks and labels: ChartArea1 normally, and ChartArea2
        ' when Series1 and Series2 are both off, since ChartArea1 is hidden then.
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                If (Not Chart1.Series("Series1").Enabled) And (Not Chart1.Series("Series2").Enabled) Then
                    Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = 0
                    Chart1.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = 0
                    Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Enabled = 0
                    Chart1.ChartAreas("ChartArea2").AxisX.MajorGrid.Enabled = 1
                    Chart1.ChartAreas("ChartArea2").AxisX.MajorTickMark.Enabled = 1
                    Chart1.ChartAreas("ChartArea2").AxisX.LabelStyle.Enabled = 1
                Else
                    Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = 1
                    Chart1.ChartAreas("ChartArea1").AxisX.MajorTickMark.Enabled = 1
                    Chart1.ChartAreas("ChartArea1").AxisX.LabelStyle.Enabled = 1
                    Chart1.ChartAreas("ChartArea2").AxisX.MajorGrid.Enabled = 0
                    Chart1.ChartAreas("ChartArea2").AxisX.MajorTickMark.Enabled = 0
                    Chart1.ChartAreas("ChartArea2").AxisX.LabelStyle.Enabled = 0
                End If
            Case Else
                'Nothing.
        End Select
        ' With measured data present, each logarithmic axis is checked with
        ' Variable_lib.CheckMinus for its data column; when that returns False a warning is shown
        ' and the axis is set back to linear. The X check covers the swept-point column. On
        ' ModelIM758X it switches all three X axes together so they stay aligned.
        If Variable.sweepcount > 0 Then
            'リニアから対数に変わった場合
            If Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic Then
                'マイナスデータが含まれていると、描画が崩れる
                If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.POINT) Then
                    ' The message uses the X-specific resource, and the Y checks below each use
                    ' their own resource string.
                    System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinearX, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                    Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic = 0
                    Select Case Variable.Model
                        Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                            Chart1.ChartAreas("ChartArea2").AxisX.IsLogarithmic = 0
                            Chart1.ChartAreas("ChartArea3").AxisX.IsLogarithmic = 0
                        Case Else
                            'Nothing.
                    End Select
                End If
            End If
            ' Each Y check runs only when that slot is assigned. ChartArea2 and ChartArea3 are
            ' switched together because they scale the same parameter: para(1) on AxisY and
            ' para(3) on AxisY2.
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    ' Slot 0 data lives in the para1 column and is scaled by ChartArea1 AxisY.
                    If (Variable.para(0) <> 0) Then
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA1) Then
                                System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinear1, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = 0
                            End If
                        End If
                    End If
                    ' Slot 1 data lives in para2. A failed check resets the AxisY of both
                    ' ChartArea2 and ChartArea3.
                    If (Variable.para(1) <> 0) Then
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA2) Then
                                System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinear2, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic = 0
                                Chart1.ChartAreas("ChartArea3").AxisY.IsLogarithmic = 0
                            End If
                        End If
                    End If
                    ' Slot 2 data lives in para3 and is scaled by ChartArea1 AxisY2.
                    If (Variable.para(2) <> 0) Then
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA3) Then
                                System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinear3, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = 0
                            End If
                        End If
                    End If
                    ' Slot 3 data lives in para4. A failed check resets AxisY2 in ChartArea2 and
                    ' ChartArea3 together.
                    If (Variable.para(3) <> 0) Then
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA4) Then
                                System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinear4, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic = 0
                                Chart1.ChartAreas("ChartArea3").AxisY2.IsLogarithmic = 0
                            End If
                        End If
                    End If
                ' Other models check only para(0) and para(2). Because GetMeasureData stores slot
                ' 2 in the para2 column on these models, that axis is checked with PARA2.
                Case Else
                    If (Variable.para(0) <> 0) Then
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA1) Then
                                System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinear1, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = 0
                            End If
                        End If
                    End If
                    If (Variable.para(2) <> 0) Then
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA2) Then
                                System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinear2, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                                Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = 0
                            End If
                        End If
                    End If
            End Select
        Else
            ' With no sweep data yet (sweepcount 0), a logarithmic X axis is turned back to linear
            ' with its own message, without calling CheckMinus. Y axes are left as they are.
            If Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic Then

                System.Windows.Forms.MessageBox.Show(My.Resources.ChangeLinear, My.Resources.AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic = 0
                Select Case Variable.Model
                    Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                        Chart1.ChartAreas("ChartArea2").AxisX.IsLogarithmic = 0
                        Chart1.ChartAreas("ChartArea3").AxisX.IsLogarithmic = 0
                    Case Else
                        'Nothing.
                End Select

            End If
        End If
        ' Old points go before replotting. The min/max values then get placeholders (-0.000001 and
        ' 1000000) that stay in place for any parameter with no valid point.
        Chart1.Series("Series1").Points.Clear()
        Chart1.Series("Series2").Points.Clear()
        Chart1.Series("Series3").Points.Clear()
        Chart1.Series("Series4").Points.Clear()
        Chart1.Series("Series5").Points.Clear()
        Chart1.Series("Series6").Points.Clear()

        Variable.para1_min = -0.000001
        Variable.para1_max = 1000000
        Variable.para2_min = -0.000001
        Variable.para2_max = 1000000
        ' Only indexes 0 and 1 are reset for other models; 2 and 3 keep False from the array's
        ' creation and are not read on that path.
        para_data(0) = False
        para_data(1) = False
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                Variable.para3_min = -0.000001
                Variable.para3_max = 1000000
                Variable.para4_min = -0.000001
                Variable.para4_max = 1000000
                para_data(2) = False
                para_data(3) = False
            Case Else
                'Nothing.
        End Select

        ' X limits go back to automatic before the explicit range chosen below.
        Chart1.ChartAreas("ChartArea1").AxisX.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisX.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisX.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisX.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisX.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisX.Maximum = Double.NaN

        Dim sweepnum As Integer
        ' The point count comes from the sweep settings: the per-source entry
        ' Sweep_IM758X(main_source).sweep_num on ModelIM758X, otherwise Sweep.sweep_num.
        ' sweepcount does not limit it, so entries beyond a short reply keep the zeros written by
        ' InitSweepMeas.
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                sweepnum = Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num

            Case Else
                sweepnum = Variable.Sweep.sweep_num

        End Select

        ' In step-index mode the X axis spans 1 to the point count, matching the i + 1 X values
        ' plotted below: 21 points give an axis from 1 to 21.
        If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 1
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = sweepnum
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    Chart1.ChartAreas("ChartArea2").AxisX.Minimum = 1
                    Chart1.ChartAreas("ChartArea2").AxisX.Maximum = sweepnum
                    Chart1.ChartAreas("ChartArea3").AxisX.Minimum = 1
                    Chart1.ChartAreas("ChartArea3").AxisX.Maximum = sweepnum
                Case Else
                    'Nothing.
            End Select
        ElseIf Variable.SweepMeas(0).point < Variable.SweepMeas(sweepnum - 1).point Then
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = Variable.SweepMeas(0).point
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = Variable.SweepMeas(sweepnum - 1).point
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    Chart1.ChartAreas("ChartArea2").AxisX.Minimum = Variable.SweepMeas(0).point
                    Chart1.ChartAreas("ChartArea2").AxisX.Maximum = Variable.SweepMeas(sweepnum - 1).point
                    Chart1.ChartAreas("ChartArea3").AxisX.Minimum = Variable.SweepMeas(0).point
                    Chart1.ChartAreas("ChartArea3").AxisX.Maximum = Variable.SweepMeas(sweepnum - 1).point
                Case Else
                    'Nothing.
            End Select
        Else
            ' Descending sweeps, and sweeps whose two end values are equal, land here with the end
            ' values swapped into place.
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = Variable.SweepMeas(sweepnum - 1).point
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = Variable.SweepMeas(0).point
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    Chart1.ChartAreas("ChartArea2").AxisX.Minimum = Variable.SweepMeas(sweepnum - 1).point
                    Chart1.ChartAreas("ChartArea2").AxisX.Maximum = Variable.SweepMeas(0).point
                    Chart1.ChartAreas("ChartArea3").AxisX.Minimum = Variable.SweepMeas(sweepnum - 1).point
                    Chart1.ChartAreas("ChartArea3").AxisX.Maximum = Variable.SweepMeas(0).point
                Case Else
                    'Nothing.
            End Select

        End If
        ' Y limits return to automatic here. Explicit ones are set only by CalcGraphPosY, when the
        ' scale button is pressed.
        Chart1.ChartAreas("ChartArea1").AxisY.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisY.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisY2.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea1").AxisY2.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY2.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea2").AxisY2.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY.Maximum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY2.Minimum = Double.NaN
        Chart1.ChartAreas("ChartArea3").AxisY2.Maximum = Double.NaN

        ' A value is plotted, and counted in min/max, only when Variable.CheckMeasError returns
        ' True for it. X is the step number i + 1 in step-index mode, otherwise the swept value.
        For i As Integer = 0 To sweepnum - 1
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    If Variable.CheckMeasError(Variable.SweepMeas(i).para1) Then
                        If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                            Chart1.Series("Series1").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para1))
                        Else
                            Chart1.Series("Series1").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para1))
                        End If

                        ' The first valid value seeds both min and max, and later ones widen them.
                        ' For para1 values 5, 2 and 9 the result is min 2 and max 9.
                        If Not para_data(0) Then
                            Variable.para1_min = Variable.SweepMeas(i).para1
                            Variable.para1_max = Variable.SweepMeas(i).para1
                            para_data(0) = True
                        Else
                            Variable.para1_min = Math.Min(Variable.para1_min, Variable.SweepMeas(i).para1)
                            Variable.para1_max = Math.Max(Variable.para1_max, Variable.SweepMeas(i).para1)
                        End If
                    End If

                    ' para2 points go to both Series3 and its companion Series5, matching the
                    ' enabled flags set together above.
                    If Variable.CheckMeasError(Variable.SweepMeas(i).para2) Then
                        If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                            Chart1.Series("Series3").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para2))
                            Chart1.Series("Series5").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para2))
                        Else
                            Chart1.Series("Series3").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para2))
                            Chart1.Series("Series5").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para2))
                        End If

                        If Not para_data(1) Then
                            Variable.para2_min = Variable.SweepMeas(i).para2
                            Variable.para2_max = Variable.SweepMeas(i).para2
                            para_data(1) = True
                        Else
                            Variable.para2_min = Math.Min(Variable.para2_min, Variable.SweepMeas(i).para2)
                            Variable.para2_max = Math.Max(Variable.para2_max, Variable.SweepMeas(i).para2)
                        End If
                    End If

                    ' para3 belongs to Series2, keeping the slot-to-series pairing used for
                    ' legends and colors.
                    If Variable.CheckMeasError(Variable.SweepMeas(i).para3) Then
                        If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                            Chart1.Series("Series2").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para3))
                        Else
                            Chart1.Series("Series2").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para3))
                        End If

                        If Not para_data(2) Then
                            Variable.para3_min = Variable.SweepMeas(i).para3
                            Variable.para3_max = Variable.SweepMeas(i).para3
                            para_data(2) = True
                        Else
                            Variable.para3_min = Math.Min(Variable.para3_min, Variable.SweepMeas(i).para3)
                            Variable.para3_max = Math.Max(Variable.para3_max, Variable.SweepMeas(i).para3)
                        End If
                    End If

                    ' para4 points go to both Series4 and its companion Series6, and feed the
                    ' para4 min/max.
                    If Variable.CheckMeasError(Variable.SweepMeas(i).para4) Then
                        If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                            Chart1.Series("Series4").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para4))
                            Chart1.Series("Series6").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para4))
                        Else
                            Chart1.Series("Series4").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para4))
                            Chart1.Series("Series6").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para4))
                        End If

                        If Not para_data(3) Then
                            Variable.para4_min = Variable.SweepMeas(i).para4
                            Variable.para4_max = Variable.SweepMeas(i).para4
                            para_data(3) = True
                        Else
                            Variable.para4_min = Math.Min(Variable.para4_min, Variable.SweepMeas(i).para4)
                            Variable.para4_max = Math.Max(Variable.para4_max, Variable.SweepMeas(i).para4)
                        End If
                    End If

                ' Other models plot para1 on Series1 and para2 on Series2; para3 and para4 play no
                ' part here.
                Case Else
                    If Variable.CheckMeasError(Variable.SweepMeas(i).para1) Then
                        If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                            Chart1.Series("Series1").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para1))
                        Else
                            Chart1.Series("Series1").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para1))
                        End If

                        If Not para_data(0) Then
                            Variable.para1_min = Variable.SweepMeas(i).para1
                            Variable.para1_max = Variable.SweepMeas(i).para1
                            para_data(0) = True
                        Else
                            Variable.para1_min = Math.Min(Variable.para1_min, Variable.SweepMeas(i).para1)
                            Variable.para1_max = Math.Max(Variable.para1_max, Variable.SweepMeas(i).para1)
                        End If
                    End If

                    If Variable.CheckMeasError(Variable.SweepMeas(i).para2) Then
                        If Variable.Sweep.sweep_set_mode = Variable.SWEEPMODE.STEPINDEX Then
                            Chart1.Series("Series2").Points.Add(New DataPoint(i + 1, Variable.SweepMeas(i).para2))
                        Else
                            Chart1.Series("Series2").Points.Add(New DataPoint(Variable.SweepMeas(i).point, Variable.SweepMeas(i).para2))
                        End If

                        If Not para_data(1) Then
                            Variable.para2_min = Variable.SweepMeas(i).para2
                            Variable.para2_max = Variable.SweepMeas(i).para2
                            para_data(1) = True
                        Else
                            Variable.para2_min = Math.Min(Variable.para2_min, Variable.SweepMeas(i).para2)
                            Variable.para2_max = Math.Max(Variable.para2_max, Variable.SweepMeas(i).para2)
                        End If
                    End If
            End Select
        Next

        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                ' For a logarithmic Y axis whose data spans at most about one unit (Floor(max -
                ' min) <= 1), the interval is fixed at AUTOSCALE_MARGIN (0.4); otherwise 0 leaves
                ' it to the chart. For min 2.3 and max 3.1 the difference 0.8 floors to 0, giving
                ' 0.4.
                Dim scalestep As Double = 0

                scalestep = 0
                If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                    If Math.Floor(Variable.para1_max - Variable.para1_min) <= 1 Then
                        scalestep = AUTOSCALE_MARGIN
                    End If
                End If
                Chart1.ChartAreas("ChartArea1").AxisY.Interval = scalestep

                scalestep = 0
                If Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic Then
                    If Math.Floor(Variable.para2_max - Variable.para2_min) <= 1 Then
                        scalestep = AUTOSCALE_MARGIN
                    End If
                End If
                ' ChartArea3 copies ChartArea2's interval on both Y axes, in line with the paired
                ' scaling.
                Chart1.ChartAreas("ChartArea2").AxisY.Interval = scalestep
                Chart1.ChartAreas("ChartArea3").AxisY.Interval = scalestep

                scalestep = 0
                If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                    If Math.Floor(Variable.para3_max - Variable.para3_min) <= 1 Then
                        scalestep = AUTOSCALE_MARGIN
                    End If
                End If
                Chart1.ChartAreas("ChartArea1").AxisY2.Interval = scalestep

                scalestep = 0
                If Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic Then
                    If Math.Floor(Variable.para4_max - Variable.para4_min) <= 1 Then
                        scalestep = AUTOSCALE_MARGIN
                    End If
                End If
                Chart1.ChartAreas("ChartArea2").AxisY2.Interval = scalestep
                Chart1.ChartAreas("ChartArea3").AxisY2.Interval = scalestep
            Case Else
                ' Other models apply the same rule to ChartArea1 only: AxisY from para1 and AxisY2
                ' from para2.
                Dim scalestep As Double = 0

                scalestep = 0
                If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                    If Math.Floor(Variable.para1_max - Variable.para1_min) <= 1 Then
                        scalestep = AUTOSCALE_MARGIN
                    End If
                End If
                Chart1.ChartAreas("ChartArea1").AxisY.Interval = scalestep

                scalestep = 0
                If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                    If Math.Floor(Variable.para2_max - Variable.para2_min) <= 1 Then
                        scalestep = AUTOSCALE_MARGIN
                    End If
                End If
                Chart1.ChartAreas("ChartArea1").AxisY2.Interval = scalestep

        End Select

        ' The Y limits were reset to NaN above, so what gets stored is the automatic setting, and
        ' LoadGraphScale would return the axes to that.
        Call SaveGraphScale()

    End Sub


    ''' <summary>
    ''' Prepares the grid columns for the current model and sweep source, then empties the grid.
    ''' DrawList depends on this to remove old rows before adding new ones. Column 0 is the point
    ''' number, column 1 the swept value with its unit in the header, and columns 2 to 5 the
    ''' parameter slots.
    ''' </summary>
    Public Sub InitList()
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                Dgv_ANA.Columns(1).HeaderCell.Value = Variable.sweepmainStr_IM758X(Variable.Sweep.main_source) & "(" & Variable.sweepmainunitStr_IM758X(Variable.Sweep.main_source) & ")"
                Dgv_ANA.Columns(2).HeaderCell.Value = Variable.paralabel_Ana_IM758X(Variable.para(0)) & Variable_lib.GetParaUnitStr2(Variable.para(0))
                Dgv_ANA.Columns(3).HeaderCell.Value = Variable.paralabel_Ana_IM758X(Variable.para(1)) & Variable_lib.GetParaUnitStr2(Variable.para(1))
                Dgv_ANA.Columns(4).HeaderCell.Value = Variable.paralabel_Ana_IM758X(Variable.para(2)) & Variable_lib.GetParaUnitStr2(Variable.para(2))
                Dgv_ANA.Columns(5).HeaderCell.Value = Variable.paralabel_Ana_IM758X(Variable.para(3)) & Variable_lib.GetParaUnitStr2(Variable.para(3))

                Dgv_ANA.Columns(0).DefaultCellStyle.Format = "D"
                ' Decimals in the swept-value column depend on the source: F4 for FREQ, F1 for
                ' OSC, F0 for BIAS and F2 for ALC. A frequency of 1.25 shows as 1.2500. A source
                ' outside these four keeps whatever format the column already had.
                Select Case Variable.Sweep.main_source
                    Case Variable.SWEEPSOURCE_IM758X.FREQ
                        Dgv_ANA.Columns(1).DefaultCellStyle.Format = "F4"
                    Case Variable.SWEEPSOURCE_IM758X.OSC
                        Dgv_ANA.Columns(1).DefaultCellStyle.Format = "F1"
                    Case Variable.SWEEPSOURCE_IM758X.BIAS
                        Dgv_ANA.Columns(1).DefaultCellStyle.Format = "F0"
                    Case Variable.SWEEPSOURCE_IM758X.ALC
                        Dgv_ANA.Columns(1).DefaultCellStyle.Format = "F2"
                End Select
                ' 0.0000######## shows at least four and at most twelve decimals: 12 shows as
                ' 12.0000, and 0.000123456789 shows as 0.000123456789.
                Dgv_ANA.Columns(2).DefaultCellStyle.Format = "0.0000########"
                Dgv_ANA.Columns(3).DefaultCellStyle.Format = "0.0000########"
                Dgv_ANA.Columns(4).DefaultCellStyle.Format = "0.0000########"
                Dgv_ANA.Columns(5).DefaultCellStyle.Format = "0.0000########"

                ' InvariantCulture fixes the decimal separator as a period whatever the system
                ' locale, so the grid matches the format strings used in the CSV.
                Dgv_ANA.Columns(0).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture

            Case Else
                ' Other models fill headers only for columns 1 to 3 (swept value, para(0),
                ' para(2)) and blank columns 4 and 5. Column 1 uses 0.00##, so 2 shows as 2.00 and
                ' 2.123456 as 2.1235.
                Dgv_ANA.Columns(1).HeaderCell.Value = Variable.sweepmainStr(Variable.Sweep.main_source) & "(" & Variable.sweepmainunitStr(Variable.Sweep.main_source) & ")"
                Dgv_ANA.Columns(2).HeaderCell.Value = Variable.paralabel_All(Variable.para(0)) & Variable_lib.GetParaUnitStr2(Variable.para(0))
                Dgv_ANA.Columns(3).HeaderCell.Value = Variable.paralabel_All(Variable.para(2)) & Variable_lib.GetParaUnitStr2(Variable.para(2))
                Dgv_ANA.Columns(4).HeaderCell.Value = ""
                Dgv_ANA.Columns(5).HeaderCell.Value = ""

                Dgv_ANA.Columns(0).DefaultCellStyle.Format = "D"
                Dgv_ANA.Columns(1).DefaultCellStyle.Format = "0.00##"
                Dgv_ANA.Columns(2).DefaultCellStyle.Format = "0.0000########"
                Dgv_ANA.Columns(3).DefaultCellStyle.Format = "0.0000########"

                Dgv_ANA.Columns(0).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
                Dgv_ANA.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.InvariantCulture
        End Select

        ' Clearing rows comes after the header and format changes, leaving an empty grid ready for
        ' DrawList.
        Dgv_ANA.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Fills one grid row per configured sweep point from Variable.SweepMeas, numbering rows from
    ''' 1. InitList clears the grid first, so row i matches SweepMeas(i). Like DrawGraph, the row
    ''' count follows the sweep settings rather than sweepcount.
    ''' </summary>
    Private Sub DrawList()
        Dim sweepnum As Integer
        Dim i As Integer
        Call InitList()

        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                sweepnum = Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num
            Case Else
                sweepnum = Variable.Sweep.sweep_num
        End Select

        ' Each Rows.Add appends row i, which is then addressed by column and row index.
        For i = 0 To sweepnum - 1
            Dgv_ANA.Rows.Add()
            Dgv_ANA.Item(0, i).Value = i + 1
            Dgv_ANA.Item(1, i).Value = Variable.SweepMeas(i).point
            Dgv_ANA.Item(2, i).Value = Variable.SweepMeas(i).para1
            Dgv_ANA.Item(3, i).Value = Variable.SweepMeas(i).para2

            ' Columns 4 and 5 are filled only for ModelIM758X; other models leave those cells
            ' empty.
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    Dgv_ANA.Item(4, i).Value = Variable.SweepMeas(i).para3
                    Dgv_ANA.Item(5, i).Value = Variable.SweepMeas(i).para4
                Case Else
                    'Nothing.
            End Select
        Next i

    End Sub


    'Scale Button
    Private Sub Btn_ANA_scale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_scale.Click
        ' Variable_lib.ExecAutoscale runs first. CalcGraphPosY then fits the Y axes to the min/max
        ' recorded by the last DrawGraph, and it does nothing while sweepcount is 0.
        Call Variable_lib.ExecAutoscale()
        Call CalcGraphPosY()

    End Sub

    'Save Button
    Private Sub Btn_ANA_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_save.Click
        ' The graph tab chooses between saving the chart image and saving the list as CSV.
        If Me.Tab_ANA.SelectedTab Is Me.TabPage1 Then
            Call SaveGraph()
        Else
            Call SaveList()
        End If
    End Sub

    'Mode Button
    Private Sub Btn_ANA_mode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_mode.Click
        ' Closing also raises FormClosed, which writes back the saved measurement setting.
        Me.Close()
    End Sub

    'Set Button
    Private Sub Btn_ANA_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_set.Click
        ' The settings dialog is shown modally on its default instance and then disposed, so the
        ' next click builds a fresh instance.
        Form_Analyzer_Set.ShowDialog()
        Form_Analyzer_Set.Dispose()
    End Sub

    'Trig Button
    Private Sub Btn_ANA_trig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_trig.Click
        'フォームのカーソルタイプを退避
        Dim tmpcursor As System.Windows.Forms.Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' ExecTrg(0) is sent first. The buttons and menu items are then disabled while the reply
        ' is read, and EnabledIdle turns them back on whether or not the read succeeded.
        Call Variable_lib.ExecTrg(0)
        Call EnabledMeas()

        ' Chart and grid are redrawn only after a successful read. On failure the previous data
        ' and display stay as they were, because GetMeasureData returns before touching SweepMeas.
        If Me.GetMeasureData() Then
            'グラフ描画
            Call DrawGraph()

            'リスト描画
            Call DrawList()
        End If
        Call EnabledIdle()
        'フォームのカーソルタイプを戻す
        Me.Cursor = tmpcursor
    End Sub

    'スイープ測定値取得
    Private Function GetMeasureData() As Boolean
        ' Reads one sweep reply and unpacks it into Variable.SweepMeas. The reply is split on
        ' commas and consumed in groups: each point's swept value, then one field per assigned
        ' slot in slot order. With ModelIM758X and slots 1 and 3 unassigned, each point uses three
        ' fields (point, para1, para3), so six fields fill two points. It returns False only when
        ' GetMeasure fails.
        Dim receivedata As String = ""

        ' 測定データを取得
        Dim ret As Boolean = Variable_lib.GetMeasure(receivedata)
        ' Returning here leaves the previous sweep table and sweepcount untouched.
        If Not ret Then
            Return False
        End If

        ' Clears the previous sweep once the read has succeeded, so stale values never mix with
        ' new ones.
        Call InitSweepMeas()
        ' InitSweepMeas already sets sweepcount to 0; from here it counts the points read from
        ' this reply.
        Variable.sweepcount = 0

        ' Splitting on commas alone means each field holds a single number with no header or
        ' quoting, as set up at load.
        Dim strsplit() As String = receivedata.Split(","c)
        Dim idx As Integer = 0

        Dim sweepnum As Integer
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                sweepnum = Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num
            Case Else
                sweepnum = Variable.Sweep.sweep_num
        End Select
        ' The loop runs for the configured point count. A longer reply leaves its extra fields
        ' unused.
        For i As Integer = 0 To sweepnum - 1
            ' Stops once the fields run out, so a reply shorter than the configured count never
            ' indexes past strsplit. A point whose parameter fields are missing still counts in
            ' sweepcount, and its values are set to 0.
            If idx >= strsplit.Length Then
                Exit For
            End If
            Variable.SweepMeas(i).point = Functions.StringToDouble(strsplit(idx), ret)

            idx = idx + 1
            Variable.sweepcount = Variable.sweepcount + 1

            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    ' Swept values are rescaled for display. FREQ is divided by 1000000 (2000000
                    ' becomes 2); BIAS and ALC are multiplied by 1000 (0.5 becomes 500); OSC is
                    ' kept as read. The chart, grid and CSV all show these scaled values.
                    Select Case Variable.Sweep.main_source
                        Case Variable.SWEEPSOURCE_IM758X.FREQ
                            '単位をMHz変換
                            Variable.SweepMeas(i).point = Variable.SweepMeas(i).point / 1000000
                        Case Variable.SWEEPSOURCE_IM758X.OSC
                        Case Variable.SWEEPSOURCE_IM758X.BIAS
                            '単位をmV変換
                            Variable.SweepMeas(i).point = Variable.SweepMeas(i).point * 1000
                        Case Variable.SWEEPSOURCE_IM758X.ALC
                            Variable.SweepMeas(i).point = Variable.SweepMeas(i).point * 1000
                        Case Else
                    End Select
                    ' A slot whose code is 0 takes no field from the reply, and its value is set
                    ' to 0. AndAlso keeps a missing field from being indexed.
                    If Variable.para(0) <> 0 AndAlso idx < strsplit.Length Then
                        Variable.SweepMeas(i).para1 = Functions.StringToDouble(strsplit(idx), ret)
                        idx = idx + 1
                    Else
                        Variable.SweepMeas(i).para1 = 0.0F
                    End If
                    If Variable.para(1) <> 0 AndAlso idx < strsplit.Length Then
                        Variable.SweepMeas(i).para2 = Functions.StringToDouble(strsplit(idx), ret)
                        idx = idx + 1
                    Else
                        Variable.SweepMeas(i).para2 = 0.0F
                    End If
                    If Variable.para(2) <> 0 AndAlso idx < strsplit.Length Then
                        Variable.SweepMeas(i).para3 = Functions.StringToDouble(strsplit(idx), ret)
                        idx = idx + 1
                    Else
                        Variable.SweepMeas(i).para3 = 0.0F
                    End If
                    If Variable.para(3) <> 0 AndAlso idx < strsplit.Length Then
                        Variable.SweepMeas(i).para4 = Functions.StringToDouble(strsplit(idx), ret)
                        idx = idx + 1
                    Else
                        Variable.SweepMeas(i).para4 = 0.0F
                    End If
                ' Other models take fields only for slots 0 and 2 and store them in para1 and
                ' para2; para(1) and para(3) are not consulted.
                Case Else
                    If Variable.para(0) <> 0 AndAlso idx < strsplit.Length Then
                        Variable.SweepMeas(i).para1 = Functions.StringToDouble(strsplit(idx), ret)
                        idx = idx + 1
                    Else
                        Variable.SweepMeas(i).para1 = 0.0F
                    End If
                    If Variable.para(2) <> 0 AndAlso idx < strsplit.Length Then
                        Variable.SweepMeas(i).para2 = Functions.StringToDouble(strsplit(idx), ret)
                        idx = idx + 1
                    Else
                        Variable.SweepMeas(i).para2 = 0.0F
                    End If
            End Select
        Next
        ' True means the reply was fetched, even if it held fewer points than configured;
        ' sweepcount tells how many points were read.
        Return True

    End Function

    ''' <summary>
    ''' Fits each assigned Y axis to the min/max recorded by the last DrawGraph, adding a margin.
    ''' Linear axes get a tenth of the spread on each side. Logarithmic axes move each end by
    ''' AUTOSCALE_MARGIN and are not allowed below GRAPH_MINIMUM. Before fitting, a logarithmic axis
    ''' that fails CheckMinus is switched to linear here without a message, unlike in DrawGraph.
    ''' </summary>
    Private Sub CalcGraphPosY()
        Dim ScaleMar As Double
        Dim minval As Double
        Dim maxval As Double
        Dim scalestep As Double

        If Variable.sweepcount > 0 Then

            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    ' Slot 0 drives ChartArea1 AxisY from para1_min and para1_max. minval and
                    ' maxval restart at 0 for each slot.
                    If Variable.para(0) <> 0 Then
                        ScaleMar = 0
                        minval = 0
                        maxval = 0
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA1) Then Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = 0
                        End If
                        ' Linear case: the margin is a tenth of max - min, so min 2 and max 12
                        ' give limits 1 to 13. Equal values use a tenth of the value, so 5 gives
                        ' 4.5 to 5.5, while 0 gives 0 to 0 and the axis is left unchanged. With no
                        ' valid point, the placeholders give about -100000 to 1100000.
                        If Not Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                            If Variable.para1_max > Variable.para1_min Then
                                ScaleMar = (Variable.para1_max - Variable.para1_min) / 10
                            Else
                                ScaleMar = Variable.para1_max / 10
                            End If
                            maxval = Variable.para1_max + ScaleMar
                            minval = Variable.para1_min - ScaleMar
                        ElseIf Not (Variable.para1_max > Variable.para1_min) Then
                            ' Logarithmic with all values equal: both ends move by 40% of the
                            ' value, so 2 gives 1.2 to 2.8. A lower limit of zero or below is
                            ' raised to GRAPH_MINIMUM.
                            ScaleMar = Variable.para1_max * AUTOSCALE_MARGIN
                            maxval = Variable.para1_max + ScaleMar
                            minval = Variable.para1_min - ScaleMar
                            If minval <= 0.0 Then minval = GRAPH_MINIMUM
                        Else
                            ' Logarithmic with a spread: the top grows by 40% of max and the
                            ' bottom shrinks by 40% of min, so 2 to 10 gives 1.2 to 14. An end
                            ' whose value is not positive keeps its starting value of 0.
                            If Variable.para1_max > 0.0 Then
                                ScaleMar = Variable.para1_max * AUTOSCALE_MARGIN
                                maxval = Variable.para1_max + ScaleMar
                            End If
                            If Variable.para1_min > 0.0 Then
                                ScaleMar = Variable.para1_min * AUTOSCALE_MARGIN
                                minval = Variable.para1_min - ScaleMar
                                If minval <= 0.0 Then minval = GRAPH_MINIMUM
                            End If
                        End If
                        ' Limits are written only when max exceeds min. On a log axis the interval
                        ' becomes 0.1 when the fitted range floors to ten or less; 1.2 to 14
                        ' floors 12.8 to 12, so the interval stays 0 and the chart picks it.
                        If maxval > minval Then
                            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = minval
                            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = maxval
                            If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                                scalestep = 0
                                If Math.Floor(maxval - minval) <= 10 Then
                                    scalestep = 0.1
                                End If
                                Chart1.ChartAreas("ChartArea1").AxisY.Interval = scalestep
                            End If
                        End If
                    End If
                    ' Slot 1 drives the AxisY of both ChartArea2 and ChartArea3 with the same
                    ' limits and interval. The linear fallback also applies to both.
                    If Variable.para(1) <> 0 Then
                        ScaleMar = 0
                        minval = 0
                        maxval = 0
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA2) Then
                                Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic = 0
                                Chart1.ChartAreas("ChartArea3").AxisY.IsLogarithmic = 0
                            End If
                        End If
                        ' Same margin rules as slot 0, applied to para2_min and para2_max.
                        If Not Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic Then
                            If Variable.para2_max > Variable.para2_min Then
                                ScaleMar = (Variable.para2_max - Variable.para2_min) / 10
                            Else
                                ScaleMar = Variable.para2_max / 10
                            End If
                            maxval = Variable.para2_max + ScaleMar
                            minval = Variable.para2_min - ScaleMar
                        ElseIf Not (Variable.para2_max > Variable.para2_min) Then
                            ScaleMar = Variable.para2_max * AUTOSCALE_MARGIN
                            maxval = Variable.para2_max + ScaleMar
                            minval = Variable.para2_min - ScaleMar
                            If minval <= 0.0 Then minval = GRAPH_MINIMUM
                        Else
                            If Variable.para2_max > 0.0 Then
                                ScaleMar = Variable.para2_max * AUTOSCALE_MARGIN
                                maxval = Variable.para2_max + ScaleMar
                            End If
                            If Variable.para2_min > 0.0 Then
                                ScaleMar = Variable.para2_min * AUTOSCALE_MARGIN
                                minval = Variable.para2_min - ScaleMar
                                If minval <= 0.0 Then minval = GRAPH_MINIMUM
                            End If
                        End If
                        If maxval > minval Then
                            Chart1.ChartAreas("ChartArea2").AxisY.Minimum = minval
                            Chart1.ChartAreas("ChartArea2").AxisY.Maximum = maxval
                            Chart1.ChartAreas("ChartArea3").AxisY.Minimum = minval
                            Chart1.ChartAreas("ChartArea3").AxisY.Maximum = maxval
                            If Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic Then
                                scalestep = 0
                                If Math.Floor(maxval - minval) <= 10 Then
                                    scalestep = 0.1
                                End If
                                Chart1.ChartAreas("ChartArea2").AxisY.Interval = scalestep
                                Chart1.ChartAreas("ChartArea3").AxisY.Interval = scalestep
                            End If
                        End If
                    End If
                    ' Slot 2 drives ChartArea1 AxisY2 from the para3 min/max.
                    If Variable.para(2) <> 0 Then
                        ScaleMar = 0
                        minval = 0
                        maxval = 0
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA3) Then Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = 0
                        End If
                        ' Same three margin cases, computed from para3.
                        If Not Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                            If Variable.para3_max > Variable.para3_min Then
                                ScaleMar = (Variable.para3_max - Variable.para3_min) / 10
                            Else
                                ScaleMar = Variable.para3_max / 10
                            End If
                            maxval = Variable.para3_max + ScaleMar
                            minval = Variable.para3_min - ScaleMar
                        ElseIf Not (Variable.para3_max > Variable.para3_min) Then
                            ScaleMar = Variable.para3_max * AUTOSCALE_MARGIN
                            maxval = Variable.para3_max + ScaleMar
                            minval = Variable.para3_min - ScaleMar
                            If minval <= 0.0 Then minval = GRAPH_MINIMUM
                        Else
                            If Variable.para3_max > 0.0 Then
                                ScaleMar = Variable.para3_max * AUTOSCALE_MARGIN
                                maxval = Variable.para3_max + ScaleMar
                            End If
                            If Variable.para3_min > 0.0 Then
                                ScaleMar = Variable.para3_min * AUTOSCALE_MARGIN
                                minval = Variable.para3_min - ScaleMar
                                If minval <= 0.0 Then minval = GRAPH_MINIMUM
                            End If
                        End If
                        If maxval > minval Then
                            Chart1.ChartAreas("ChartArea1").AxisY2.Minimum = minval
                            Chart1.ChartAreas("ChartArea1").AxisY2.Maximum = maxval
                            If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                                scalestep = 0
                                If Math.Floor(maxval - minval) <= 10 Then
                                    scalestep = 0.1
                                End If
                                Chart1.ChartAreas("ChartArea1").AxisY2.Interval = scalestep
                            End If
                        End If
                    End If
                    ' Slot 3 drives AxisY2 in ChartArea2 and ChartArea3 together, from the para4
                    ' min/max.
                    If Variable.para(3) <> 0 Then
                        ScaleMar = 0
                        minval = 0
                        maxval = 0
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA4) Then
                                Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic = 0
                                Chart1.ChartAreas("ChartArea3").AxisY2.IsLogarithmic = 0
                            End If
                        End If
                        ' Same three margin cases, computed from para4 and written to both areas.
                        If Not Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic Then
                            If Variable.para4_max > Variable.para4_min Then
                                ScaleMar = (Variable.para4_max - Variable.para4_min) / 10
                            Else
                                ScaleMar = Variable.para4_max / 10
                            End If
                            maxval = Variable.para4_max + ScaleMar
                            minval = Variable.para4_min - ScaleMar
                        ElseIf Not (Variable.para4_max > Variable.para4_min) Then
                            ScaleMar = Variable.para4_max * AUTOSCALE_MARGIN
                            maxval = Variable.para4_max + ScaleMar
                            minval = Variable.para4_min - ScaleMar
                            If minval <= 0.0 Then minval = GRAPH_MINIMUM
                        Else
                            If Variable.para4_max > 0.0 Then
                                ScaleMar = Variable.para4_max * AUTOSCALE_MARGIN
                                maxval = Variable.para4_max + ScaleMar
                            End If
                            If Variable.para4_min > 0.0 Then
                                ScaleMar = Variable.para4_min * AUTOSCALE_MARGIN
                                minval = Variable.para4_min - ScaleMar
                                If minval <= 0.0 Then minval = GRAPH_MINIMUM
                            End If
                        End If
                        If maxval > minval Then
                            Chart1.ChartAreas("ChartArea2").AxisY2.Minimum = minval
                            Chart1.ChartAreas("ChartArea2").AxisY2.Maximum = maxval
                            Chart1.ChartAreas("ChartArea3").AxisY2.Minimum = minval
                            Chart1.ChartAreas("ChartArea3").AxisY2.Maximum = maxval
                            If Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic Then
                                scalestep = 0
                                If Math.Floor(maxval - minval) <= 10 Then
                                    scalestep = 0.1
                                End If
                                Chart1.ChartAreas("ChartArea2").AxisY2.Interval = scalestep
                                Chart1.ChartAreas("ChartArea3").AxisY2.Interval = scalestep
                            End If
                        End If

                    End If

                ' Other models fit ChartArea1 only: AxisY from para1 for slot 0, and AxisY2 from
                ' para2 for slot 2.
                Case Else
                    If Variable.para(0) <> 0 Then
                        ScaleMar = 0
                        minval = 0
                        maxval = 0
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA1) Then Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = 0
                        End If
                        ' Same linear and logarithmic margin rules as the ModelIM758X branch.
                        If Not Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                            If Variable.para1_max > Variable.para1_min Then
                                ScaleMar = (Variable.para1_max - Variable.para1_min) / 10
                            Else
                                ScaleMar = Variable.para1_max / 10
                            End If
                            maxval = Variable.para1_max + ScaleMar
                            minval = Variable.para1_min - ScaleMar
                        ElseIf Not (Variable.para1_max > Variable.para1_min) Then
                            ScaleMar = Variable.para1_max * AUTOSCALE_MARGIN
                            maxval = Variable.para1_max + ScaleMar
                            minval = Variable.para1_min - ScaleMar
                            If minval <= 0.0 Then minval = GRAPH_MINIMUM
                        Else
                            If Variable.para1_max > 0.0 Then
                                ScaleMar = Variable.para1_max * AUTOSCALE_MARGIN
                                maxval = Variable.para1_max + ScaleMar
                            End If
                            If Variable.para1_min > 0.0 Then
                                ScaleMar = Variable.para1_min * AUTOSCALE_MARGIN
                                minval = Variable.para1_min - ScaleMar
                                If minval <= 0.0 Then minval = GRAPH_MINIMUM
                            End If
                        End If

                        If maxval > minval Then
                            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = minval
                            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = maxval
                            If Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic Then
                                scalestep = 0
                                If Math.Floor(maxval - minval) <= 10 Then
                                    scalestep = 0.1
                                End If
                                Chart1.ChartAreas("ChartArea1").AxisY.Interval = scalestep
                            End If
                        End If
                    End If
                    ' Slot 2 on these models is stored in the para2 column, so its checks and
                    ' limits use PARA2 and para2_min/para2_max.
                    If Variable.para(2) <> 0 Then
                        ScaleMar = 0
                        minval = 0
                        maxval = 0
                        'リニアから対数に変わった場合
                        If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                            'マイナスデータが含まれていると、描画が崩れる為・・
                            If Not Variable_lib.CheckMinus(Variable._SWEEPPARA.PARA2) Then
                                Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = 0
                            End If
                        End If
                        ' Same margin cases, computed from para2 and written to ChartArea1 AxisY2.
                        If Not Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                            If Variable.para2_max > Variable.para2_min Then
                                ScaleMar = (Variable.para2_max - Variable.para2_min) / 10
                            Else
                                ScaleMar = Variable.para2_max / 10
                            End If
                            maxval = Variable.para2_max + ScaleMar
                            minval = Variable.para2_min - ScaleMar
                        ElseIf Not (Variable.para2_max > Variable.para2_min) Then
                            ScaleMar = Variable.para2_max * AUTOSCALE_MARGIN
                            maxval = Variable.para2_max + ScaleMar
                            minval = Variable.para2_min - ScaleMar
                            If minval <= 0.0 Then minval = GRAPH_MINIMUM
                        Else
                            If Variable.para2_max > 0.0 Then
                                ScaleMar = Variable.para2_max * AUTOSCALE_MARGIN
                                maxval = Variable.para2_max + ScaleMar
                            End If
                            If Variable.para2_min > 0.0 Then
                                ScaleMar = Variable.para2_min * AUTOSCALE_MARGIN
                                minval = Variable.para2_min - ScaleMar
                                If minval <= 0.0 Then minval = GRAPH_MINIMUM
                            End If
                        End If

                        ' Limits and the 0.1 log interval follow the same max-above-min rule as
                        ' the other axes.
                        If maxval > minval Then
                            Chart1.ChartAreas("ChartArea1").AxisY2.Minimum = minval
                            Chart1.ChartAreas("ChartArea1").AxisY2.Maximum = maxval
                            If Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic Then
                                scalestep = 0
                                If Math.Floor(maxval - minval) <= 10 Then
                                    scalestep = 0.1
                                End If
                                Chart1.ChartAreas("ChartArea1").AxisY2.Interval = scalestep
                            End If
                        End If
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Writes the sweep as CSV through OutputData: a header row, one row per configured point, then
    ''' CloseStream. If OpenStream returns False nothing is written. With no sweep yet (sweepcount
    ''' 0) only the header row is written.
    ''' </summary>
    Private Sub SaveList()
        Dim saveData As String = ""

        If Not OutputData.OpenStream(OutputData._SAVEFILETYPE.CSV) Then
            Exit Sub
        End If

        ' The header lists only assigned slots and gives their labels without units, while the
        ' swept-value column keeps its unit in parentheses. Data rows write the same columns in
        ' the same order, so header and rows line up.
        saveData = "No."
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                saveData = saveData & "," & Variable.sweepmainStr_IM758X(Variable.Sweep.main_source) & "(" & Variable.sweepmainunitStr_IM758X(Variable.Sweep.main_source) & ")"
                If Variable.para(0) <> 0 Then
                    saveData = saveData & "," & Variable.paralabel_Ana_IM758X(Variable.para(0))
                End If
                If Variable.para(1) <> 0 Then
                    saveData = saveData & "," & Variable.paralabel_Ana_IM758X(Variable.para(1))
                End If
                If Variable.para(2) <> 0 Then
                    saveData = saveData & "," & Variable.paralabel_Ana_IM758X(Variable.para(2))
                End If

                If Variable.para(3) <> 0 Then
                    saveData = saveData & "," & Variable.paralabel_Ana_IM758X(Variable.para(3))
                End If

            Case Else
                saveData = saveData & "," & Variable.sweepmainStr(Variable.Sweep.main_source) & "(" & Variable.sweepmainunitStr(Variable.Sweep.main_source) & ")"
                If Variable.para(0) <> 0 Then
                    saveData = saveData & "," & Variable.paralabel_All(Variable.para(0))
                End If
                If Variable.para(2) <> 0 Then
                    saveData = saveData & "," & Variable.paralabel_All(Variable.para(2))
                End If
        End Select
        Call OutputData.OutputStreamLine(saveData)

        ' The row count follows the sweep settings, as in DrawGraph and DrawList, rather than
        ' sweepcount.
        If Variable.sweepcount > 0 Then
            Dim sweepnum As Integer
            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    ' sweepnum here holds the last index, not the count, because the loop below
                    ' runs To sweepnum inclusive.
                    sweepnum = Variable.Sweep_IM758X(Variable.Sweep.main_source).sweep_num - 1
                Case Else
                    sweepnum = Variable.Sweep.sweep_num - 1
            End Select

            For i As Integer = 0 To sweepnum
                ' Each row starts with the 1-based point number. The values go through
                ' Functions.ValueToString with the same format strings the grid uses for each
                ' column.
                saveData = Functions.ValueToString((i + 1), "D")
                Select Case Variable.Model
                    Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                        Select Case Variable.Sweep.main_source
                            Case Variable.SWEEPSOURCE_IM758X.FREQ
                                saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).point, "F4")
                            Case Variable.SWEEPSOURCE_IM758X.OSC
                                saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).point, "F1")
                            Case Variable.SWEEPSOURCE_IM758X.BIAS
                                saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).point, "F0")
                            Case Variable.SWEEPSOURCE_IM758X.ALC
                                saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).point, "F2")
                        End Select
                        If Variable.para(0) <> 0 Then
                            saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).para1, "0.0000########")
                        End If
                        If Variable.para(1) <> 0 Then
                            saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).para2, "0.0000########")
                        End If

                        If Variable.para(2) <> 0 Then
                            saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).para3, "0.0000########")
                        End If

                        If Variable.para(3) <> 0 Then
                            saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).para4, "0.0000########")
                        End If

                    ' Other models write the swept value with 0.00## and only slots 0 and 2, taken
                    ' from para1 and para2.
                    Case Else
                        saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).point, "0.00##")
                        If Variable.para(0) <> 0 Then
                            saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).para1, "0.0000########")
                        End If
                        If Variable.para(2) <> 0 Then
                            saveData = saveData & "," & Functions.ValueToString(Variable.SweepMeas(i).para2, "0.0000########")
                        End If
                End Select

                Call OutputData.OutputStreamLine(saveData)
            Next
        End If

        ' Reached after every successful OpenStream, on both the header-only path and the full
        ' path.
        Call OutputData.CloseStream()
    End Sub

    ''' <summary>
    ''' Asks for a file name and saves Chart1 as an image. The image type follows the filter chosen
    ''' in the dialog, not the extension typed. Cancelling the dialog returns without saving. A
    ''' write failure shows ErrFileWrite instead of propagating the exception.
    ''' </summary>
    Private Sub SaveGraph()
        Dim FileName As String = ""
        Dim ImageFormat As System.Windows.Forms.DataVisualization.Charting.ChartImageFormat

        SaveFileDialog.Filter = "BMP (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|GIF (*.gif)|*.gif|PNG (*.png)|*.png"
        SaveFileDialog.Title = My.Resources.Saveas
        ' The default file name is the current time as yyyy-MM-dd_HH-mm-ss, so repeated saves get
        ' distinct names.
        SaveFileDialog.FileName = Functions.ValueToString(DateTime.Now, "yyyy-MM-dd_HH-mm-ss")
        If SaveFileDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            FileName = SaveFileDialog.FileName
        End If
        ' The image is written only while the first tab is selected; both callers already require
        ' TabPage1.
        If Me.Tab_ANA.SelectedIndex = 0 Then
            'グラフを保存　拡張子でファイル形式を自動判定
            Select Case SaveFileDialog.FilterIndex
                ' FilterIndex counts from 1, so 1 to 4 follow the order of the Filter string: BMP,
                ' JPEG, GIF, PNG.
                Case 1
                    ImageFormat = System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Bmp
                Case 2
                    ImageFormat = System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Jpeg
                Case 3
                    ImageFormat = System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Gif
                Case 4
                    ImageFormat = System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Png
            End Select
            Try
                ' Any exception from SaveImage, such as a write failure, is turned into the
                ' warning below.
                Chart1.SaveImage(FileName, ImageFormat)
            Catch ex As Exception
                MessageBox.Show(My.Resources.ErrFileWrite, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same tab-based choice as the Save button: chart image from the graph tab, CSV otherwise.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If Me.Tab_ANA.SelectedTab Is Me.TabPage1 Then
            Call SaveGraph()
        Else
            Call SaveList()
        End If

    End Sub

    ''' <summary>
    ''' Same effect as the Mode button: closes the form, which triggers the FormClosed restore.
    ''' </summary>
    Private Sub ExitAnalyzerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitAnalyzerToolStripMenuItem.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the graph settings dialog modally and then disposes its default instance, as the
    ''' settings button does.
    ''' </summary>
    Private Sub GraphSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphSetToolStripMenuItem.Click
        Form_Analyzer_Graph.ShowDialog()
        Form_Analyzer_Graph.Dispose()
    End Sub

    ''' <summary>
    ''' Turns the controls back on after a trigger. The settings button returns only when
    ''' IsEnableEditor allows it, matching InitSet, so in segment-sweep mode it stays off.
    ''' </summary>
    Private Sub EnabledIdle()
        Me.Btn_ANA_mode.Enabled = True
        If Me.IsEnableEditor() Then Me.Btn_ANA_set.Enabled = True
        Me.Btn_ANA_scale.Enabled = True
        Me.Btn_ANA_save.Enabled = True
        Me.Btn_ANA_trig.Enabled = True
        Me.SaveAsToolStripMenuItem.Enabled = True
        Me.ExitAnalyzerToolStripMenuItem.Enabled = True
        Me.GraphSetToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables every button and menu item, including close, so nothing else can be started or
    ''' saved while SweepMeas is being refilled.
    ''' </summary>
    Private Sub EnabledMeas()
        Me.Btn_ANA_mode.Enabled = False
        Me.Btn_ANA_set.Enabled = False
        Me.Btn_ANA_scale.Enabled = False
        Me.Btn_ANA_save.Enabled = False
        Me.Btn_ANA_trig.Enabled = False
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.ExitAnalyzerToolStripMenuItem.Enabled = False
        Me.GraphSetToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Stores the four distinct Y ranges. ChartArea3 is not stored because this form keeps its
    ''' ranges equal to ChartArea2's.
    ''' </summary>
    Public Sub SaveGraphScale()
        GraphMinimumScale(0) = Chart1.ChartAreas("ChartArea1").AxisY.Minimum
        GraphMaximumScale(0) = Chart1.ChartAreas("ChartArea1").AxisY.Maximum
        GraphMinimumScale(1) = Chart1.ChartAreas("ChartArea1").AxisY2.Minimum
        GraphMaximumScale(1) = Chart1.ChartAreas("ChartArea1").AxisY2.Maximum
        GraphMinimumScale(2) = Chart1.ChartAreas("ChartArea2").AxisY.Minimum
        GraphMaximumScale(2) = Chart1.ChartAreas("ChartArea2").AxisY.Maximum
        GraphMinimumScale(3) = Chart1.ChartAreas("ChartArea2").AxisY2.Minimum
        GraphMaximumScale(3) = Chart1.ChartAreas("ChartArea2").AxisY2.Maximum
    End Sub

    ''' <summary>
    ''' Puts back the ranges from SaveGraphScale and copies ChartArea2's values onto ChartArea3 to
    ''' keep the pair aligned. A NaN value puts that axis back on automatic scaling.
    ''' </summary>
    Public Sub LoadGraphScale()
        Chart1.ChartAreas("ChartArea1").AxisY.Minimum = GraphMinimumScale(0)
        Chart1.ChartAreas("ChartArea1").AxisY.Maximum = GraphMaximumScale(0)
        Chart1.ChartAreas("ChartArea1").AxisY2.Minimum = GraphMinimumScale(1)
        Chart1.ChartAreas("ChartArea1").AxisY2.Maximum = GraphMaximumScale(1)
        Chart1.ChartAreas("ChartArea2").AxisY.Minimum = GraphMinimumScale(2)
        Chart1.ChartAreas("ChartArea2").AxisY.Maximum = GraphMaximumScale(2)
        Chart1.ChartAreas("ChartArea2").AxisY2.Minimum = GraphMinimumScale(3)
        Chart1.ChartAreas("ChartArea2").AxisY2.Maximum = GraphMaximumScale(3)
        Chart1.ChartAreas("ChartArea3").AxisY.Minimum = GraphMinimumScale(2)
        Chart1.ChartAreas("ChartArea3").AxisY.Maximum = GraphMaximumScale(2)
        Chart1.ChartAreas("ChartArea3").AxisY2.Minimum = GraphMinimumScale(3)
        Chart1.ChartAreas("ChartArea3").AxisY2.Maximum = GraphMaximumScale(3)
    End Sub

    ''' <summary>
    ''' Builds a tooltip only when the mouse is over a data point: the parameter label, the Y value
    ''' with up to twelve decimals, and the unit. The series name picks the slot, using the same
    ''' pairing as the legends. Series5, Series6 and, on other models, anything but Series1 and
    ''' Series2 leave the text unset.
    ''' </summary>
    Private Sub Chart1_GetToolTipText(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles Chart1.GetToolTipText
        If e.HitTestResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
            ' PointIndex is used to fetch the point from the hit series so its Y value can be
            ' shown.
            Dim i As Integer = e.HitTestResult.PointIndex
            Dim dp As DataVisualization.Charting.DataPoint = e.HitTestResult.Series.Points(i)

            Select Case Variable.Model
                Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                    If e.HitTestResult.Series.Name = "Series1" Then
                        e.Text = Variable.paralabel_Ana_IM758X(Variable.para(0)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(0))
                    ElseIf e.HitTestResult.Series.Name = "Series3" Then
                        e.Text = Variable.paralabel_Ana_IM758X(Variable.para(1)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(1))
                    ElseIf e.HitTestResult.Series.Name = "Series2" Then
                        e.Text = Variable.paralabel_Ana_IM758X(Variable.para(2)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(2))
                    ElseIf e.HitTestResult.Series.Name = "Series4" Then
                        e.Text = Variable.paralabel_Ana_IM758X(Variable.para(3)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(3))
                    End If
                Case Else
                    If e.HitTestResult.Series.Name = "Series1" Then
                        e.Text = Variable.paralabel_All(Variable.para(0)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(0))
                    ElseIf e.HitTestResult.Series.Name = "Series2" Then
                        e.Text = Variable.paralabel_All(Variable.para(2)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(2))
                    End If
            End Select

        End If

    End Sub

    ''' <summary>
    ''' NaN is the position this form uses for a hidden cursor, so there is nothing to look up.
    ''' </summary>
    Private Sub Chart1_CursorPositionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.CursorPositionChanged
        If Double.IsNaN(e.NewPosition) Then
            Exit Sub
        End If

        ' For each enabled series, Functions.SearchNearlyDataPoint finds the point nearest the
        ' cursor's X position and a label string is built from it. Each later match overwrites the
        ' text, so cursorText ends with the last enabled series that had a point.
        Dim dp As DataVisualization.Charting.DataPoint
        Dim cursorText As String

        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                ' Series are taken by position here. Index 0 pairs with para(0), 2 with para(1), 1
                ' with para(2) and 3 with para(3), the same as the name-based pairing elsewhere.
                If Chart1.Series(0).Enabled Then
                    dp = Functions.SearchNearlyDataPoint(Chart1.Series(0).Points, e.NewPosition)

                    If Not dp Is Nothing Then
                        cursorText = Variable.paralabel_Ana_IM758X(Variable.para(0)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(0))
                    End If
                End If
                If Chart1.Series(2).Enabled Then
                    dp = Functions.SearchNearlyDataPoint(Chart1.Series(2).Points, e.NewPosition)

                    If Not dp Is Nothing Then
                        cursorText = Variable.paralabel_Ana_IM758X(Variable.para(1)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(1))
                    End If
                End If
                If Chart1.Series(1).Enabled Then
                    dp = Functions.SearchNearlyDataPoint(Chart1.Series(1).Points, e.NewPosition)

                    If Not dp Is Nothing Then
                        cursorText = Variable.paralabel_Ana_IM758X(Variable.para(2)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(2))
                    End If
                End If
                If Chart1.Series(3).Enabled Then
                    dp = Functions.SearchNearlyDataPoint(Chart1.Series(3).Points, e.NewPosition)

                    If Not dp Is Nothing Then
                        cursorText = Variable.paralabel_Ana_IM758X(Variable.para(3)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(3))
                    End If
                End If
            Case Else
                If Chart1.Series(0).Enabled Then
                    dp = Functions.SearchNearlyDataPoint(Chart1.Series(0).Points, e.NewPosition)

                    If Not dp Is Nothing Then
                        cursorText = Variable.paralabel_All(Variable.para(0)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(0))
                    End If
                End If
                If Chart1.Series(1).Enabled Then
                    dp = Functions.SearchNearlyDataPoint(Chart1.Series(1).Points, e.NewPosition)

                    If Not dp Is Nothing Then
                        cursorText = Variable.paralabel_All(Variable.para(2)) & " : " & Functions.ValueToString(dp.YValues(0), "0.0000########") & Variable_lib.GetParaUnitStr2(Variable.para(2))
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' On ModelIM758X, keeps ChartArea2 and ChartArea3 aligned with zooming or scrolling in
    ''' ChartArea1, but only while Series3 or Series4 is enabled. A view at position 10 with size 5
    ''' zooms both areas to 10 through 15.
    ''' </summary>
    Private Sub Chart1_AxisViewChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ViewEventArgs) Handles Chart1.AxisViewChanged
        Select Case Variable.Model
            Case Variable.ModelIM758X.IM7580, Variable.ModelIM758X.IM7581, Variable.ModelIM758X.IM7582, Variable.ModelIM758X.IM7583, Variable.ModelIM758X.IM7585
                If e.ChartArea.Name = "ChartArea1" Then
                    If Chart1.Series("Series3").Enabled Or Chart1.Series("Series4").Enabled Then
                        ' A NaN position or size means ChartArea1's view was reset, so the zoom of
                        ' the other two areas is reset as well.
                        If Not Double.IsNaN(e.NewPosition) And Not Double.IsNaN(e.NewSize) Then
                            Chart1.ChartAreas("ChartArea2").AxisX.ScaleView.Zoom(e.NewPosition, e.NewPosition + e.NewSize)
                            Chart1.ChartAreas("ChartArea3").AxisX.ScaleView.Zoom(e.NewPosition, e.NewPosition + e.NewSize)
                        Else
                            Chart1.ChartAreas("ChartArea2").AxisX.ScaleView.ZoomReset(0)
                            Chart1.ChartAreas("ChartArea3").AxisX.ScaleView.ZoomReset(0)
                        End If
                    End If
                End If
            Case Else
                'Nothing.
        End Select
    End Sub

    ''' <summary>
    ''' Writes back the measurement setting saved at load. An empty value means GetMeasVal returned
    ''' False at load, and nothing is sent.
    ''' </summary>
    Private Sub Form_Analyzer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        If saveMeasureValid <> "" Then
            Call Variable_lib.SetMeasVal(saveMeasureValid)
        End If

    End Sub

End Class
