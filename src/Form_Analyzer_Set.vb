''' <summary>
''' Lets the user edit the analyzer sweep settings and send them to the instrument. On load,
''' InitForm fills the tab pages, control visibility and combo item lists for the current
''' Variable.Model, and InitData then copies the stored values from the shared Variable state into
''' the controls. The selection-changed handlers keep units, enabled states and the allowed sweep
''' tabs consistent as the user edits. The OK handler converts the display units back to stored
''' units and pushes each setting through Variable_lib. It then tells Form_Analyzer to rebuild its
''' sweep, graph and list. Three model groups take different paths: the five IM35xx models named in
''' most Select Case blocks, IMXX, and every other model.
''' </summary>
Public Class Form_Analyzer_Set

    ''' <summary>
    ''' Holds the designer's tab pages in their original order, captured on the first InitTab call,
    ''' so pages removed from the TabControl can be added back later by index 0 to 4.
    ''' </summary>
    Dim SweepTabPageList As New List(Of TabPage)

    ''' <summary>
    ''' Chooses the icon from Variable_lib.IsModel35XX, then runs InitForm before InitData, because
    ''' InitData sets SelectedIndex on combos whose item lists InitForm fills; the reverse order
    ''' would set indexes on empty lists.
    ''' </summary>
    Private Sub Form_Analyzer_Set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Variable_lib.IsModel35XX Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If
        InitForm()
        InitData()

    End Sub

    ''' <summary>
    ''' Builds the form's structure for the current model in three steps: which tab pages exist,
    ''' which controls are visible or enabled, and what each combo offers.
    ''' </summary>
    Private Sub InitForm()
        InitTab()
        InitSet()
        InitSource()
    End Sub

    ''' <summary>
    ''' Rebuilds the sweep tab strip from the cached pages. For example, a non-IMXX model shows five
    ''' tabs (pages 0 to 4), while IMXX shows only page 0.
    ''' </summary>
    Private Sub InitTab()
        Dim Index As Integer

        ' The cache is filled only once, so later calls reuse the original page order even after
        ' pages have been removed; this needs at least five designer pages when the model is not
        ' IMXX.
        If SweepTabPageList.Count = 0 Then
            For Index = 0 To Tab_ANA_sweeppoint.TabPages.Count - 1
                SweepTabPageList.Add(Tab_ANA_sweeppoint.TabPages(Index))
            Next
        End If

        ' Removes pages from the highest index down, so each RemoveAt leaves the lower indexes
        ' unchanged; any exception during removal is swallowed.
        Try
            For Index = Tab_ANA_sweeppoint.TabPages.Count - 1 To 0 Step -1
                Tab_ANA_sweeppoint.TabPages.RemoveAt(Index)
            Next
        Catch
        End Try

        Tab_ANA_sweeppoint.TabPages.Add(SweepTabPageList(0))

        If Variable.Model <> Variable.IMXX Then
            Tab_ANA_sweeppoint.TabPages.Add(SweepTabPageList(1))
            Tab_ANA_sweeppoint.TabPages.Add(SweepTabPageList(2))
            Tab_ANA_sweeppoint.TabPages.Add(SweepTabPageList(3))
            Tab_ANA_sweeppoint.TabPages.Add(SweepTabPageList(4))
        End If

    End Sub

    ''' <summary>
    ''' Sets visibility and enabled state per model; the two Select blocks run in sequence, so the
    ''' second one decides the final Cbx_ANA_Source.Enabled value.
    ''' </summary>
    Private Sub InitSet()

        ' The first block only decides the LOWZ row: it is shown for IMXX and IMPXX and hidden for
        ' all other models; IMXX also forces the first sweep tab.
        Select Case Variable.Model
            Case Variable.IMXX
                Cbx_ANA_Source.Enabled = False
                Tab_ANA_sweeppoint.SelectedIndex = 0
                Lbl_ANA_LOWZ.Visible = True
                Cbx_ANA_LOWZ.Visible = True
            Case Variable.IMPXX
                Cbx_ANA_Source.Enabled = True
                Lbl_ANA_LOWZ.Visible = True
                Cbx_ANA_LOWZ.Visible = True
            Case Else
                Cbx_ANA_Source.Enabled = True
                Lbl_ANA_LOWZ.Visible = False
                Cbx_ANA_LOWZ.Visible = False
        End Select

        ' The five IM35xx models get four parameter combos and lose the draw, range and DC bias
        ' rows; every other model gets two parameters and keeps those rows.
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                Lbl_ANA_Para3.Visible = True
                Cbx_ANA_Parameter3.Visible = True
                Lbl_ANA_Para4.Visible = True
                Cbx_ANA_Parameter4.Visible = True

                Cbx_ANA_Source.Enabled = True

                Lbl_ANA_DRAW.Visible = False
                Cbx_ANA_Draw.Visible = False
                Lbl_ANA_RANGE.Visible = False
                Cbx_ANA_RANGE_auto.Visible = False
                Cbx_ANA_RANGE.Visible = False
                Lbl_ANA_DCBIAS.Visible = False
                Cbx_ANA_DCBIAS.Visible = False
                Tbx_ANA_DCBIAS.Visible = False
                Cbx_ANA_DCBIAS_unit.Visible = False
            Case Else
                Lbl_ANA_Para3.Visible = False
                Cbx_ANA_Parameter3.Visible = False
                Lbl_ANA_Para4.Visible = False
                Cbx_ANA_Parameter4.Visible = False

                ' Repeats the IMXX rule from the first block, because this assignment overwrites
                ' whatever that block set.
                Cbx_ANA_Source.Enabled = (Variable.Model <> Variable.IMXX)

                Lbl_ANA_DRAW.Visible = True
                Cbx_ANA_Draw.Visible = True
                Lbl_ANA_RANGE.Visible = True
                Cbx_ANA_RANGE_auto.Visible = True
                Cbx_ANA_RANGE.Visible = True
                Lbl_ANA_DCBIAS.Visible = True
                Cbx_ANA_DCBIAS.Visible = True
                Tbx_ANA_DCBIAS.Visible = True
                Cbx_ANA_DCBIAS_unit.Visible = True
        End Select


    End Sub

    ''' <summary>
    ''' Fills the combo item lists. The lists filled here match the controls made visible in
    ''' InitSet, so later SelectedIndex assignments in InitData have items to point at.
    ''' </summary>
    Private Sub InitSource()
        Cbx_ANA_Parameter1.Items.Clear()
        ' All parameter combos share the list returned by GetParaStr(0), so a combo index maps
        ' directly to the same position in the parameter command tables that SetParameter uses.
        Cbx_ANA_Parameter1.Items.AddRange(Variable_lib.GetParaStr(0))

        Cbx_ANA_Parameter2.Items.Clear()
        Cbx_ANA_Parameter2.Items.AddRange(Variable_lib.GetParaStr(0))

        Cbx_ANA_Source.Items.Clear()
        Cbx_ANA_Source.Items.AddRange(Variable_lib.GetSourceAllStr())

        Cbx_ANA_point1_scale.Items.Clear()
        Cbx_ANA_point1_scale.Items.AddRange(Variable.log_linStr)

        ' The IM35xx models use their own level list; draw, range, LOWZ and DC bias lists are
        ' filled only for the other models, whose rows stay visible.
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                Cbx_ANA_Parameter3.Items.Clear()
                Cbx_ANA_Parameter3.Items.AddRange(Variable_lib.GetParaStr(0))

                Cbx_ANA_Parameter4.Items.Clear()
                Cbx_ANA_Parameter4.Items.AddRange(Variable_lib.GetParaStr(0))

                Cbx_ANA_LEVEL.Items.Clear()
                Cbx_ANA_LEVEL.Items.AddRange(Variable.levelStr_IM758X)

                Cbx_ANA_SPEED.Items.Clear()
                Cbx_ANA_SPEED.Items.AddRange(Variable.speedStr)
            Case Else
                Cbx_ANA_LEVEL.Items.Clear()
                Cbx_ANA_LEVEL.Items.AddRange(Variable.levelStr)

                Cbx_ANA_SPEED.Items.Clear()
                Cbx_ANA_SPEED.Items.AddRange(Variable.speedStr)

                Cbx_ANA_Draw.Items.Clear()
                Cbx_ANA_Draw.Items.AddRange(Variable.sweepdrawStr)

                Cbx_ANA_RANGE_auto.Items.Clear()
                Cbx_ANA_RANGE_auto.Items.AddRange(Variable.range_autoStr)

                Cbx_ANA_RANGE.Items.Clear()
                Cbx_ANA_RANGE.Items.AddRange(Variable_lib.GetAllRangeStr())

                ' Both OFF/ON lists make index 0 mean OFF and index 1 mean ON; InitDcbias and the
                ' DC bias handlers rely on index 1 enabling the level box.
                Cbx_ANA_LOWZ.Items.Clear()
                Cbx_ANA_LOWZ.Items.AddRange(New String() {"OFF", "ON"})


                Cbx_ANA_DCBIAS.Items.Clear()
                Cbx_ANA_DCBIAS.Items.AddRange(New String() {"OFF", "ON"})

        End Select

    End Sub

    ''' <summary>
    ''' Loads the stored settings into the controls. Parameters and source come first, because the
    ''' sweep text, units and enabled states below all read Cbx_ANA_Source.SelectedIndex.
    ''' </summary>
    Private Sub InitData()
        InitParameter()
        InitMainSource()
        ' Draw, range, LOWZ and DC bias are loaded only for the models whose combos were filled in
        ' InitSource; setting an index on their empty lists would fail.
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
            Case Else
                InitDraw()
        End Select
        InitDelay()
        ' If this changes the tab index, Tab_ANA_sweeppoint_SelectedIndexChanged runs as well,
        ' because that handler has no CanFocus guard and the source is already set at this point.
        InitSweepmode()
        InitSweepPointText()
        InitControlEnable()
        InitFreq()
        InitLevel()

        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
            Case Else
                InitRange()
                InitLowz()
                InitDcbias()
        End Select
        InitSpeed()
        InitAvg()
        InitPointDelay()


    End Sub

    ''' <summary>
    ''' Selects the stored parameters. For models outside the IM35xx group, stored value 15 is reset
    ''' to 0, and stored value 16 is shown at combo index 15, the inverse of the mapping in
    ''' SetParameter.
    ''' </summary>
    Private Sub InitParameter()
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                Cbx_ANA_Parameter1.SelectedIndex = Variable.para(0)
                Cbx_ANA_Parameter2.SelectedIndex = Variable.para(1)
                Cbx_ANA_Parameter3.SelectedIndex = Variable.para(2)
                Cbx_ANA_Parameter4.SelectedIndex = Variable.para(3)

            Case Else
                ' For example, para(0) = 15 becomes 0 and selects the first item, while para(0) =
                ' 16 selects item 15; any other value selects its own index.
                If Variable.para(0) = 15 Then
                    Variable.para(0) = 0
                End If
                If Variable.para(0) = 16 Then
                    Cbx_ANA_Parameter1.SelectedIndex = Variable.para(0) - 1
                Else
                    Cbx_ANA_Parameter1.SelectedIndex = Variable.para(0)
                End If

                ' The second combo on these models mirrors para(2), not para(1), matching the PAR3
                ' command that SetParameter sends from it.
                If Variable.para(2) = 15 Then
                    Variable.para(2) = 0
                End If
                If Variable.para(2) = 16 Then
                    Cbx_ANA_Parameter2.SelectedIndex = Variable.para(2) - 1
                Else
                    Cbx_ANA_Parameter2.SelectedIndex = Variable.para(2)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Assumes Variable.Sweep.main_source is a valid index into the source list filled by
    ''' InitSource.
    ''' </summary>
    Private Sub InitMainSource()
        Cbx_ANA_Source.SelectedIndex = Variable.Sweep.main_source
    End Sub

    Private Sub InitDraw()
        Cbx_ANA_Draw.SelectedIndex = Variable.Sweep.draw
    End Sub

    ''' <summary>
    ''' Fills the trigger-delay box with five decimals; the tab handler also calls this to restore
    ''' that box from the stored value.
    ''' </summary>
    Private Sub InitDelay()
        Tbx_ANA_TrigDelay.Text = Functions.ValueToString(Variable.trig_delay_time, "F5")
    End Sub

    ''' <summary>
    ''' Selects the sweep tab for the stored mode; the tab index and the mode number are the same
    ''' value that the OK handler passes to SetSweepPoint.
    ''' </summary>
    Private Sub InitSweepmode()
        Tab_ANA_sweeppoint.SelectedIndex = Variable.Sweep.sweep_set_mode
    End Sub

    ''' <summary>
    ''' Fills all four sweep-point tabs at once, so switching tabs shows values that are ready. Only
    ''' the model values 5, 9, 6, 7, 8, 10 and the IM35xx group are handled; any other model leaves
    ''' the boxes unchanged.
    ''' </summary>
    Private Sub InitSweepPointText()
        Dim Val As Double
        Dim ValStr As String = ""
        Select Case Variable.Model
            ' Model values 5 and 9 read the single Variable.Sweep record with two decimals, and
            ' only the unit label follows the selected source.
            Case 5, 9
                Tbx_ANA_point1_start.Text = Functions.ValueToString(Variable.Sweep.sweep1_start, "F2")
                Tbx_ANA_point1_stop.Text = Functions.ValueToString(Variable.Sweep.sweep1_stop, "F2")
                Lbl_ANA_point1_start_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point1_stop_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                ' The same sweep_num fills the count box on every tab for these models.
                Nbx_ANA_point1_num.Value = Variable.Sweep.sweep_num
                Cbx_ANA_point1_scale.SelectedIndex = Variable.Sweep.sweep1_scale

                Tbx_ANA_point2_center.Text = Functions.ValueToString(Variable.Sweep.sweep2_center, "F2")
                Tbx_ANA_point2_span.Text = Functions.ValueToString(Variable.Sweep.sweep2_span, "F2")
                Lbl_ANA_point2_center_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point2_span_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Nbx_ANA_point2_num.Value = Variable.Sweep.sweep_num

                Tbx_ANA_point3_start.Text = Functions.ValueToString(Variable.Sweep.sweep3_start, "F2")
                Tbx_ANA_point3_step.Text = Functions.ValueToString(Variable.Sweep.sweep3_step, "F2")
                Lbl_ANA_point3_start_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point3_step_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Nbx_ANA_point3_num.Value = Variable.Sweep.sweep_num

                Tbx_ANA_point4_point.Text = Functions.ValueToString(Variable.Sweep.sweep4_point, "F2")
                Lbl_ANA_point4_point_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Tbx_ANA_point4_interval.Text = Functions.ValueToString(Variable.Sweep.sweep4_interval, "F5")
                Nbx_ANA_point4_num.Value = Variable.Sweep.sweep_num

            ' Model values 6, 7, 8 and 10 follow the same layout with three decimals.
            Case 6, 7, 8, 10
                Tbx_ANA_point1_start.Text = Functions.ValueToString(Variable.Sweep.sweep1_start, "F3")
                Tbx_ANA_point1_stop.Text = Functions.ValueToString(Variable.Sweep.sweep1_stop, "F3")
                Lbl_ANA_point1_start_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point1_stop_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Nbx_ANA_point1_num.Value = Variable.Sweep.sweep_num
                Cbx_ANA_point1_scale.SelectedIndex = Variable.Sweep.sweep1_scale

                Tbx_ANA_point2_center.Text = Functions.ValueToString(Variable.Sweep.sweep2_center, "F3")
                Tbx_ANA_point2_span.Text = Functions.ValueToString(Variable.Sweep.sweep2_span, "F3")
                Lbl_ANA_point2_center_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point2_span_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Nbx_ANA_point2_num.Value = Variable.Sweep.sweep_num

                Tbx_ANA_point3_start.Text = Functions.ValueToString(Variable.Sweep.sweep3_start, "F3")
                Tbx_ANA_point3_step.Text = Functions.ValueToString(Variable.Sweep.sweep3_step, "F3")
                Lbl_ANA_point3_start_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point3_step_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Nbx_ANA_point3_num.Value = Variable.Sweep.sweep_num

                Tbx_ANA_point4_point.Text = Functions.ValueToString(Variable.Sweep.sweep4_point, "F3")
                Lbl_ANA_point4_point_unit.Text = Variable.sweepmainunitStr(Cbx_ANA_Source.SelectedIndex)
                Tbx_ANA_point4_interval.Text = Functions.ValueToString(Variable.Sweep.sweep4_interval, "F5")
                Nbx_ANA_point4_num.Value = Variable.Sweep.sweep_num

            ' The IM35xx models keep one sweep record per source in Sweep_IM758X, indexed by the
            ' source combo, and scale each value into display units. Only the source-0 frequency
            ' fields use the model-dependent decimals held in ValStr.
            Case Variable.IM3523, Variable.IM3533, Variable.IM3536, Variable.IM3570, Variable.IM3536U
                Select Case Variable.Model
                    Case Variable.IM3536
                        ValStr = "F4"                           '10 nHz
                    Case Variable.IM3570
                        ValStr = "F5"                           '1 pHz
                    Case Variable.IM3523, Variable.IM3533, Variable.IM3536U
                        ValStr = "F1"                           '100 mHz

                End Select
                ' The scaling by source index reverses the one in the OK handler. Source 0 is
                ' divided by 1000000, source 1 is shown as stored, and sources 2 and 3 are
                ' multiplied by 1000.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        ' For example, a stored start of 1000000 becomes 1 and is formatted with
                        ' ValStr, so it shows four decimals for IM3536.
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_start / 1000000
                        Tbx_ANA_point1_start.Text = Functions.ValueToString(Val, ValStr)

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_stop / 1000000
                        Tbx_ANA_point1_stop.Text = Functions.ValueToString(Val, ValStr)
                    Case 1
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_start
                        Tbx_ANA_point1_start.Text = Functions.ValueToString(Val, "F1")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_stop
                        Tbx_ANA_point1_stop.Text = Functions.ValueToString(Val, "F1")
                    Case 2
                        ' For example, a stored 0.5 becomes 500 with no decimals, and the OK
                        ' handler divides the 500 back to 0.5.
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_start * 1000
                        Tbx_ANA_point1_start.Text = Functions.ValueToString(Val, "F0")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_stop * 1000
                        Tbx_ANA_point1_stop.Text = Functions.ValueToString(Val, "F0")
                    Case 3
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_start * 1000
                        Tbx_ANA_point1_start.Text = Functions.ValueToString(Val, "F2")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_stop * 1000
                        Tbx_ANA_point1_stop.Text = Functions.ValueToString(Val, "F2")
                End Select

                Lbl_ANA_point1_start_unit.Text = Variable.sweepmainunitStr_IM758X(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point1_stop_unit.Text = Variable.sweepmainunitStr_IM758X(Cbx_ANA_Source.SelectedIndex)
                ' Each source keeps its own point count and scale, so changing the source combo
                ' reloads different numbers into the same boxes.
                Nbx_ANA_point1_num.Value = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep_num
                Cbx_ANA_point1_scale.SelectedIndex = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep1_scale

                ' The center/span tab uses the same per-source scaling as the start/stop tab.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_center / 1000000
                        Tbx_ANA_point2_center.Text = Functions.ValueToString(Val, ValStr)

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_span / 1000000
                        Tbx_ANA_point2_span.Text = Functions.ValueToString(Val, ValStr)

                    Case 1
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_center
                        Tbx_ANA_point2_center.Text = Functions.ValueToString(Val, "F1")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_span
                        Tbx_ANA_point2_span.Text = Functions.ValueToString(Val, "F1")

                    Case 2
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_center * 1000
                        Tbx_ANA_point2_center.Text = Functions.ValueToString(Val, "F0")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_span * 1000
                        Tbx_ANA_point2_span.Text = Functions.ValueToString(Val, "F0")

                    Case 3
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_center * 1000
                        Tbx_ANA_point2_center.Text = Functions.ValueToString(Val, "F2")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep2_span * 1000
                        Tbx_ANA_point2_span.Text = Functions.ValueToString(Val, "F2")
                End Select
                Lbl_ANA_point2_center_unit.Text = Variable.sweepmainunitStr_IM758X(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point2_span_unit.Text = Variable.sweepmainunitStr_IM758X(Cbx_ANA_Source.SelectedIndex)
                Nbx_ANA_point2_num.Value = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep_num

                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_start / 1000000
                        Tbx_ANA_point3_start.Text = Functions.ValueToString(Val, ValStr)

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_step / 1000000
                        Tbx_ANA_point3_step.Text = Functions.ValueToString(Val, ValStr)


                    Case 1
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_start
                        Tbx_ANA_point3_start.Text = Functions.ValueToString(Val, "F1")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_step
                        Tbx_ANA_point3_step.Text = Functions.ValueToString(Val, "F1")

                    Case 2
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_start * 1000
                        Tbx_ANA_point3_start.Text = Functions.ValueToString(Val, "F0")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_step * 1000
                        Tbx_ANA_point3_step.Text = Functions.ValueToString(Val, "F0")

                    Case 3
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_start * 1000
                        Tbx_ANA_point3_start.Text = Functions.ValueToString(Val, "F2")

                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep3_step * 1000
                        Tbx_ANA_point3_step.Text = Functions.ValueToString(Val, "F2")

                End Select
                Lbl_ANA_point3_start_unit.Text = Variable.sweepmainunitStr_IM758X(Cbx_ANA_Source.SelectedIndex)
                Lbl_ANA_point3_step_unit.Text = Variable.sweepmainunitStr_IM758X(Cbx_ANA_Source.SelectedIndex)
                Nbx_ANA_point3_num.Value = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep_num

                ' Sources 0 and 1 use ValStr here, while sources 2 and 3 keep fixed formats.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep4_point / 1000000
                        Tbx_ANA_point4_point.Text = Functions.ValueToString(Val, ValStr)

                    Case 1
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep4_point
                        Tbx_ANA_point4_point.Text = Functions.ValueToString(Val, ValStr)
                    Case 2
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep4_point * 1000
                        Tbx_ANA_point4_point.Text = Functions.ValueToString(Val, "F0")
                    Case 3
                        Val = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep4_point * 1000
                        Tbx_ANA_point4_point.Text = Functions.ValueToString(Val, "F2")
                End Select
                Lbl_ANA_point4_point_unit.Text = Variable.sweepmainunitStr_IM758X(Cbx_ANA_Source.SelectedIndex)
                ' The interval is shown as stored with five decimals for every source; the OK
                ' handler also sends it without scaling.
                Tbx_ANA_point4_interval.Text = Functions.ValueToString(Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep4_interval, "F5")
                Nbx_ANA_point4_num.Value = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep_num

                ' The fifth tab only displays the shared count; InitControlEnable keeps this box
                ' disabled for these models.
                Nbx_ANA_point5_num.Value = Variable.Sweep_IM758X(Cbx_ANA_Source.SelectedIndex).sweep_num
        End Select

    End Sub

    ''' <summary>
    ''' Shows the fixed frequency. Model values 5 to 10 show it as stored in Hz, while the IM35xx
    ''' models divide by 1000000 to show MHz; for example, 100000 becomes 0.1.
    ''' </summary>
    Private Sub InitFreq()
        Dim Val As Double

        Select Case Variable.Model
            Case 5, 9
                Tbx_ANA_FREQ.Text = Functions.ValueToString(Variable.freq, "F2")
                Lbl_ANA_FREQ_unit.Text = "Hz"

            Case 6, 7, 8, 10
                Tbx_ANA_FREQ.Text = Functions.ValueToString(Variable.freq, "F3")
                Lbl_ANA_FREQ_unit.Text = "Hz"

            Case Variable.IM3536
                Val = Variable.freq / 1000000
                Tbx_ANA_FREQ.Text = Functions.ValueToString(Val, "F4")
                Lbl_ANA_FREQ_unit.Text = "MHz"

            Case Variable.IM3570
                Val = Variable.freq / 1000000
                Tbx_ANA_FREQ.Text = Functions.ValueToString(Val, "F5")
                Lbl_ANA_FREQ_unit.Text = "MHz"

            Case Variable.IM3523, Variable.IM3533, Variable.IM3536U
                Val = Variable.freq / 1000000
                Tbx_ANA_FREQ.Text = Functions.ValueToString(Val, "F1")
                Lbl_ANA_FREQ_unit.Text = "MHz"
        End Select

    End Sub

    ''' <summary>
    ''' Shows the level in the unit chosen by Variable.level, which also selects the combo item and
    ''' the unit label.
    ''' </summary>
    Private Sub InitLevel()
        Dim Val As Single
        Select Case Variable.Model
            ' The IM35xx level index picks which stored quantity is shown: 0 uses level_p with one
            ' decimal, 1 uses level_v times 1000, 2 uses level_i times 1000. For example, level_v
            ' 0.25 shows as 250.
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                Cbx_ANA_LEVEL.SelectedIndex = Variable.level
                Lbl_ANA_LEVEL_unit.Text = Variable.levelunitStr_IM758X(Variable.level)
                Select Case Variable.level
                    Case 0 'Unit:dBm
                        Val = Variable.level_p
                        Tbx_ANA_LEVEL.Text = Functions.ValueToString(Val, "F1")
                    Case 1 'Unit:mV
                        Val = Variable.level_v * 1000
                        Tbx_ANA_LEVEL.Text = Functions.ValueToString(Val, "F0")
                    Case 2 'Unit:mA
                        Val = Variable.level_i * 1000
                        Tbx_ANA_LEVEL.Text = Functions.ValueToString(Val, "F2")

                End Select

            ' Other models keep a separate stored value per level mode and show it with up to five
            ' decimals and no trailing zeros.
            Case Else
                Cbx_ANA_LEVEL.SelectedIndex = Variable.level
                Lbl_ANA_LEVEL_unit.Text = Variable.levelunitStr(Variable.level)
                Select Case Variable.level
                    Case 0 'Unit:V
                        Tbx_ANA_LEVEL.Text = Functions.ValueToString(Variable.level_v, "0.#####")
                    Case 1 'Unit:cV
                        Tbx_ANA_LEVEL.Text = Functions.ValueToString(Variable.level_cv, "0.#####")
                    Case 2 'Unit:cA
                        Tbx_ANA_LEVEL.Text = Functions.ValueToString(Variable.level_cc, "0.#####")

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Range mode 0 leaves the manual range combo editable and mode 1 locks it; any other value
    ''' leaves its Enabled state as it was.
    ''' </summary>
    Private Sub InitRange()
        Cbx_ANA_RANGE_auto.SelectedIndex = Variable.range_auto
        Cbx_ANA_RANGE.SelectedIndex = Variable.range
        Select Case Variable.range_auto
            Case 0
                Cbx_ANA_RANGE.Enabled = True
            Case 1
                Cbx_ANA_RANGE.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Assumes Variable.lo0 is 0 or 1, matching the OFF/ON list.
    ''' </summary>
    Private Sub InitLowz()
        Cbx_ANA_LOWZ.SelectedIndex = Variable.lo0
    End Sub

    Private Sub InitSpeed()
        Cbx_ANA_SPEED.SelectedIndex = Variable.speed
    End Sub

    ''' <summary>
    ''' Assigning a value outside the NumericUpDown's Minimum..Maximum raises an exception.
    ''' </summary>
    Private Sub InitAvg()
        Nbx_ANA_AVG.Value = Variable.ave_num
    End Sub

    Private Sub InitPointDelay()
        Tbx_ANA_DELAY.Text = Functions.ValueToString(Variable.Sweep.delay_time, "F5")
    End Sub

    ''' <summary>
    ''' The enabled state of the text box is read back from the combo just set, so a dc_bias value
    ''' outside 0..1 leaves it unchanged.
    ''' </summary>
    Private Sub InitDcbias()
        Cbx_ANA_DCBIAS.SelectedIndex = Variable.dc_bias
        Tbx_ANA_DCBIAS.Text = Functions.ValueToString(Variable.dc_bias_level, "0.#####")
        Select Case Cbx_ANA_DCBIAS.SelectedIndex
            Case 0
                Tbx_ANA_DCBIAS.Enabled = False
            Case 1
                Tbx_ANA_DCBIAS.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Sets which inputs can be edited for the selected source. The sweep source decides which
    ''' quantity is swept and which stays fixed, so the fixed quantity's box is enabled and the
    ''' swept one is disabled.
    ''' </summary>
    Private Sub InitControlEnable()
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                ' On the IM35xx models, source 0 sweeps frequency: the log/linear scale and the
                ' level are editable and the fixed frequency is not. Any other source reverses
                ' this.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        Cbx_ANA_point1_scale.Enabled = True
                        Tbx_ANA_FREQ.Enabled = False
                        Cbx_ANA_LEVEL.Enabled = True
                        Tbx_ANA_LEVEL.Enabled = True

                    Case Else
                        Cbx_ANA_point1_scale.Enabled = False
                        Tbx_ANA_FREQ.Enabled = True
                        Cbx_ANA_LEVEL.Enabled = False
                        Tbx_ANA_LEVEL.Enabled = False

                End Select
                ' Only sources 0 and 1 allow the center/span and start/step tabs;
                ' Tab_ANA_sweeppoint_Selecting also blocks entering those tabs for sources 2 and
                ' 3.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0, 1
                        Tbx_ANA_point2_center.Enabled = True
                        Tbx_ANA_point2_span.Enabled = True
                        Nbx_ANA_point2_num.Enabled = True

                        Tbx_ANA_point3_start.Enabled = True
                        Tbx_ANA_point3_step.Enabled = True
                        Nbx_ANA_point3_num.Enabled = True

                    Case Else
                        Tbx_ANA_point2_center.Enabled = False
                        Tbx_ANA_point2_span.Enabled = False
                        Nbx_ANA_point2_num.Enabled = False

                        Tbx_ANA_point3_start.Enabled = False
                        Tbx_ANA_point3_step.Enabled = False
                        Nbx_ANA_point3_num.Enabled = False

                End Select
                Nbx_ANA_point5_num.Enabled = False
            Case Else
                ' For the other models, source 0 behaves as above plus DC bias. Source 4 allows
                ' both frequency and level but no DC bias. Any other source allows frequency only,
                ' with DC bias except on IM3522.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        Cbx_ANA_point1_scale.Enabled = True
                        Tbx_ANA_FREQ.Enabled = False
                        Cbx_ANA_LEVEL.Enabled = True
                        Tbx_ANA_LEVEL.Enabled = True
                        Cbx_ANA_DCBIAS.Enabled = True
                        If Cbx_ANA_DCBIAS.SelectedIndex = 1 Then
                            Tbx_ANA_DCBIAS.Enabled = True
                        Else
                            Tbx_ANA_DCBIAS.Enabled = False
                        End If
                    ' The DC bias text box is enabled only when its combo is at index 1 (ON); the
                    ' same rule appears in the DC bias handler and in InitDcbias.
                    Case 4
                        Cbx_ANA_point1_scale.Enabled = False
                        Tbx_ANA_FREQ.Enabled = True
                        Cbx_ANA_LEVEL.Enabled = True
                        Tbx_ANA_LEVEL.Enabled = True
                        Cbx_ANA_DCBIAS.Enabled = False
                        Tbx_ANA_DCBIAS.Enabled = False
                    Case Else
                        Cbx_ANA_point1_scale.Enabled = False
                        Tbx_ANA_FREQ.Enabled = True
                        Cbx_ANA_LEVEL.Enabled = False
                        Tbx_ANA_LEVEL.Enabled = False
                        Select Case Variable.Model
                            Case Variable.IM3522
                                Cbx_ANA_DCBIAS.Enabled = False
                                Tbx_ANA_DCBIAS.Enabled = False
                            Case Else
                                Cbx_ANA_DCBIAS.Enabled = True
                                If Cbx_ANA_DCBIAS.SelectedIndex = 1 Then
                                    Tbx_ANA_DCBIAS.Enabled = True
                                Else
                                    Tbx_ANA_DCBIAS.Enabled = False
                                End If
                        End Select

                End Select

        End Select


    End Sub

    ''' <summary>
    ''' Sends each parameter selection as a PARn command and checks for an instrument error after
    ''' each one. Variable.para is updated only for commands that succeed; a failure shows a warning
    ''' and moves on. The returned value reflects only the last command sent.
    ''' </summary>
    Private Function SetParameter() As Boolean
        Dim Res As Boolean = False
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                ' The combo index selects the command text from paracmd_IM758X, so the combo list
                ' and this table must stay in the same order.
                Variable.Communication.Send("PAR1 " & Variable.paracmd_IM758X(Cbx_ANA_Parameter1.SelectedIndex))
                Res = Variable.CheckCommandErr()
                If Res = True Then
                    Variable.para(0) = Cbx_ANA_Parameter1.SelectedIndex
                Else
                    MessageBox.Show(My.Resources.Cantsetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                Variable.Communication.Send("PAR2 " & Variable.paracmd_IM758X(Cbx_ANA_Parameter2.SelectedIndex))
                Res = Variable.CheckCommandErr()
                If Res = True Then
                    Variable.para(1) = Cbx_ANA_Parameter2.SelectedIndex
                Else
                    MessageBox.Show(My.Resources.Cantsetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                Variable.Communication.Send("PAR3 " & Variable.paracmd_IM758X(Cbx_ANA_Parameter3.SelectedIndex))
                Res = Variable.CheckCommandErr()
                If Res = True Then
                    Variable.para(2) = Cbx_ANA_Parameter3.SelectedIndex
                Else
                    MessageBox.Show(My.Resources.Cantsetpara3, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If

                Variable.Communication.Send("PAR4 " & Variable.paracmd_IM758X(Cbx_ANA_Parameter4.SelectedIndex))
                Res = Variable.CheckCommandErr()
                If Res = True Then
                    Variable.para(3) = Cbx_ANA_Parameter4.SelectedIndex
                Else
                    MessageBox.Show(My.Resources.Cantsetpara4, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            Case Else


                ' On these models the two visible combos drive PAR1 and PAR3, and their results
                ' are stored in para(0) and para(2).
                Variable.Communication.Send("PAR1 " & Variable.paracmdana(Cbx_ANA_Parameter1.SelectedIndex))
                Res = Variable.CheckCommandErr()
                If Res = True Then
                    ' Combo index 15 is stored as 16, so InitParameter can map it back to index 15
                    ' when the form reopens.
                    If Cbx_ANA_Parameter1.SelectedIndex = 15 Then
                        Variable.para(0) = 16
                    Else
                        Variable.para(0) = Cbx_ANA_Parameter1.SelectedIndex
                    End If

                Else
                    MessageBox.Show(My.Resources.Cantsetpara1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                Variable.Communication.Send("PAR3 " & Variable.paracmdana(Cbx_ANA_Parameter2.SelectedIndex))
                Res = Variable.CheckCommandErr()
                If Res = True Then
                    If Cbx_ANA_Parameter2.SelectedIndex = 15 Then
                        Variable.para(2) = 16
                    Else
                        Variable.para(2) = Cbx_ANA_Parameter2.SelectedIndex
                    End If
                Else
                    MessageBox.Show(My.Resources.Cantsetpara2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

        End Select
        Return Res
    End Function

    ''' <summary>
    ''' Applies the whole form to the instrument. The form is disabled and shows a wait cursor while
    ''' commands run, which also makes CanFocus false, so the selection handlers do nothing in the
    ''' meantime.
    ''' </summary>
    Private Sub Btn_ANA_set_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_set_OK.Click
        Dim Val1, Val2 As Double
        Dim Res As Boolean
        Dim CursorBefore As System.Windows.Forms.Cursor
        Me.Enabled = False
        CursorBefore = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        Btn_ANA_set_OK.Enabled = False
        Btn_ANA_set_Cancel.Enabled = False


        ' The return value is not used here; SetParameter shows its own warnings.
        SetParameter()

        ' Source, trigger delay, speed and averaging are sent for every model before the
        ' sweep-specific settings.
        Variable_lib.SetSource(Cbx_ANA_Source.SelectedIndex)
        Variable_lib.SetTrigDelayTime(Functions.StringToSingle(Tbx_ANA_TrigDelay.Text, Res))
        Variable_lib.SetSpeed(Cbx_ANA_SPEED.SelectedIndex)
        Variable_lib.SetAveNum(Nbx_ANA_AVG.Value)

        ' The IM35xx models scale the entered sweep values back into stored units; other models
        ' pass the text values through unchanged.
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                Select Case Tab_ANA_sweeppoint.SelectedIndex
                    Case 0
                        ' Scaling by source: source 0 is multiplied by 1000000 and sources 2 and 3
                        ' are divided by 1000, reversing InitSweepPointText. For example, entering
                        ' 2 for source 0 sends 2000000.
                        Select Case Cbx_ANA_Source.SelectedIndex
                            Case 0
                                Val1 = Functions.StringToDouble(Tbx_ANA_point1_start.Text, Res) * 1000000
                                Val2 = Functions.StringToDouble(Tbx_ANA_point1_stop.Text, Res) * 1000000
                            Case 1
                                Val1 = Functions.StringToDouble(Tbx_ANA_point1_start.Text, Res)
                                Val2 = Functions.StringToDouble(Tbx_ANA_point1_stop.Text, Res)
                            Case 2, 3
                                Val1 = Functions.StringToDouble(Tbx_ANA_point1_start.Text, Res) / 1000
                                Val2 = Functions.StringToDouble(Tbx_ANA_point1_stop.Text, Res) / 1000
                        End Select

                        ' The tab index is passed as the sweep mode. Only the start/stop tab sends
                        ' a scale index; the other tabs pass 0.
                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                          Val1, _
                                          Val2, _
                                          Nbx_ANA_point1_num.Value, _
                                          Cbx_ANA_point1_scale.SelectedIndex)

                    Case 1
                        Select Case Cbx_ANA_Source.SelectedIndex
                            Case 0
                                Val1 = Functions.StringToDouble(Tbx_ANA_point2_center.Text, Res) * 1000000
                                Val2 = Functions.StringToDouble(Tbx_ANA_point2_span.Text, Res) * 1000000
                            Case 1
                                Val1 = Functions.StringToDouble(Tbx_ANA_point2_center.Text, Res)
                                Val2 = Functions.StringToDouble(Tbx_ANA_point2_span.Text, Res)
                            Case 2, 3
                                Val1 = Functions.StringToDouble(Tbx_ANA_point2_center.Text, Res) / 1000
                                Val2 = Functions.StringToDouble(Tbx_ANA_point2_span.Text, Res) / 1000
                        End Select

                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                                   Val1, _
                                                   Val2, _
                                                   Nbx_ANA_point2_num.Value, _
                                                   0)

                    Case 2
                        Select Case Cbx_ANA_Source.SelectedIndex
                            Case 0
                                Val1 = Functions.StringToDouble(Tbx_ANA_point3_start.Text, Res) * 1000000
                                Val2 = Functions.StringToDouble(Tbx_ANA_point3_step.Text, Res) * 1000000
                            Case 1
                                Val1 = Functions.StringToDouble(Tbx_ANA_point3_start.Text, Res)
                                Val2 = Functions.StringToDouble(Tbx_ANA_point3_step.Text, Res)
                            Case 2, 3
                                Val1 = Functions.StringToDouble(Tbx_ANA_point3_start.Text, Res) / 1000
                                Val2 = Functions.StringToDouble(Tbx_ANA_point3_step.Text, Res) / 1000
                        End Select

                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                           Val1, _
                                           Val2, _
                                           Nbx_ANA_point3_num.Value, _
                                           0)

                    Case 3
                        Select Case Cbx_ANA_Source.SelectedIndex
                            Case 0
                                Val1 = Functions.StringToDouble(Tbx_ANA_point4_point.Text, Res) * 1000000
                            Case 1
                                Val1 = Functions.StringToDouble(Tbx_ANA_point4_point.Text, Res)
                            Case 2, 3
                                Val1 = Functions.StringToDouble(Tbx_ANA_point4_point.Text, Res) / 1000
                        End Select

                        ' The point value is scaled by source, but the interval is sent as typed.
                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                           Val1, _
                                           Functions.StringToDouble(Tbx_ANA_point4_interval.Text, Res), _
                                           Nbx_ANA_point4_num.Value, _
                                           0)
                End Select

                ' Source 0 applies the level and any other source applies the fixed frequency; the
                ' level entered in mV or mA (indexes 1 and 2) is divided by 1000. For example, 250
                ' becomes 0.25.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        Variable_lib.SetLevel(Cbx_ANA_LEVEL.SelectedIndex)

                        Select Case Cbx_ANA_LEVEL.SelectedIndex
                            Case 1, 2
                                Variable_lib.SetLevelVal(Functions.StringToSingle(Tbx_ANA_LEVEL.Text, Res) / 1000)
                            Case Else
                                Variable_lib.SetLevelVal(Functions.StringToSingle(Tbx_ANA_LEVEL.Text, Res))
                        End Select
                    Case Else
                        ' The frequency box shows MHz for these models, so it is multiplied by
                        ' 1000000 before sending.
                        Val1 = Functions.StringToDouble(Tbx_ANA_FREQ.Text, Res) * 1000000
                        Variable_lib.SetFreq(Val1)
                End Select

            ' Draw mode is sent only here, because the IM35xx models hide that row.
            Case Else

                Variable_lib.SetDraw(Cbx_ANA_Draw.SelectedIndex)

                Select Case Tab_ANA_sweeppoint.SelectedIndex
                    Case 0
                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                          Functions.StringToDouble(Tbx_ANA_point1_start.Text, Res), _
                                          Functions.StringToDouble(Tbx_ANA_point1_stop.Text, Res), _
                                          Nbx_ANA_point1_num.Value, _
                                          Cbx_ANA_point1_scale.SelectedIndex)
                    Case 1
                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                          Functions.StringToDouble(Tbx_ANA_point2_center.Text, Res), _
                                          Functions.StringToDouble(Tbx_ANA_point2_span.Text, Res), _
                                          Nbx_ANA_point2_num.Value, _
                                          0)

                    Case 2
                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                          Functions.StringToDouble(Tbx_ANA_point3_start.Text, Res), _
                                          Functions.StringToDouble(Tbx_ANA_point3_step.Text, Res), _
                                          Nbx_ANA_point3_num.Value, _
                                          0)

                    Case 3
                        Variable_lib.SetSweepPoint(Tab_ANA_sweeppoint.SelectedIndex, _
                                           Functions.StringToDouble(Tbx_ANA_point4_point.Text, Res), _
                                           Functions.StringToDouble(Tbx_ANA_point4_interval.Text, Res), _
                                           Nbx_ANA_point4_num.Value, _
                                           0)

                End Select

                ' Mirrors InitControlEnable: only the fields it enables for the chosen source are
                ' sent.
                Select Case Cbx_ANA_Source.SelectedIndex
                    Case 0
                        Variable_lib.SetLevel(Cbx_ANA_LEVEL.SelectedIndex)

                        Variable_lib.SetLevelVal(Functions.StringToSingle(Tbx_ANA_LEVEL.Text, Res))

                        Variable_lib.SetDcBias(Cbx_ANA_DCBIAS.SelectedIndex)
                        ' Reads Variable.dc_bias after SetDcBias, so the level is sent only when
                        ' the stored state is 1 at that point.
                        If Variable.dc_bias = 1 Then
                            Variable_lib.SetDcBiasLevel(Functions.StringToSingle(Tbx_ANA_DCBIAS.Text, Res))
                        End If

                    Case 4
                        Variable_lib.SetFreq(Functions.StringToDouble(Tbx_ANA_FREQ.Text, Res))
                        Variable_lib.SetLevel(Cbx_ANA_LEVEL.SelectedIndex)
                        Variable_lib.SetLevelVal(Functions.StringToSingle(Tbx_ANA_LEVEL.Text, Res))

                    Case Else
                        Variable_lib.SetFreq(Functions.StringToDouble(Tbx_ANA_FREQ.Text, Res))
                        Select Case Variable.Model
                            Case Variable.IM3522
                            Case Else
                                Variable_lib.SetDcBias(Cbx_ANA_DCBIAS.SelectedIndex)
                                If Variable.dc_bias = 1 Then
                                    Variable_lib.SetDcBiasLevel(Functions.StringToSingle(Tbx_ANA_DCBIAS.Text, Res))
                                End If
                        End Select

                End Select

                ' The manual range is sent only when the stored range mode is 0 after
                ' SetRangeAuto.
                Variable_lib.SetRangeAuto(Cbx_ANA_RANGE_auto.SelectedIndex)
                If Variable.range_auto = 0 Then
                    Variable_lib.SetRange(Cbx_ANA_RANGE.SelectedIndex)
                End If

                ' IM3522 skips LOWZ; every other model in this branch sends it.
                Select Case Variable.Model
                    Case Variable.IM3522
                    Case Else
                        Variable_lib.SetLowZ(Cbx_ANA_LOWZ.SelectedIndex)
                End Select

        End Select

        ' The stored point delay is read from the instrument before the new value is sent; this
        ' runs for every model.
        Variable_lib.GetPointDelayTime()
        Variable_lib.SetPointDelayTime(Functions.StringToSingle(Tbx_ANA_DELAY.Text, Res))

        ' After all settings are sent, the main analyzer form rebuilds its sweep measurement,
        ' graph settings, graph and list in this order.
        Form_Analyzer.InitSweepMeas()
        Form_Analyzer.ResetGraphset()
        Form_Analyzer.InitGraph()
        Form_Analyzer.InitList()

        ' Restores the buttons, cursor and enabled state before closing.
        Btn_ANA_set_OK.Enabled = True
        Btn_ANA_set_Cancel.Enabled = True
        Me.Cursor = CursorBefore
        Me.Enabled = True

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without sending anything; no shared Variable state has been changed by editing the
    ''' controls.
    ''' </summary>
    Private Sub Btn_ANA_set_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_set_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Updates the display when the user picks a different sweep source.
    ''' </summary>
    Private Sub Cbx_ANA_Source_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Source.SelectedIndexChanged
        ' CanFocus is false while the form is not yet visible or is disabled, so selection changes
        ' made during load or during OK do not run this code.
        If Me.CanFocus = True Then
            Select Case Variable.Model
                Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                    ' Sources 2 and 3 cannot use tabs 1 and 2, so the form falls back to the
                    ' start/stop tab instead of leaving a disabled page open.
                    If Cbx_ANA_Source.SelectedIndex = 2 OrElse Cbx_ANA_Source.SelectedIndex = 3 Then
                        If Tab_ANA_sweeppoint.SelectedIndex = 1 OrElse Tab_ANA_sweeppoint.SelectedIndex = 2 Then
                            Tab_ANA_sweeppoint.SelectedIndex = 0
                        End If
                    End If
            End Select

            ' For models outside the IM35xx group, the stored sweep points are reset for the new
            ' source before they are shown; the IM35xx models already keep one record per source.
            If Variable.Model <> Variable.IM3536 AndAlso Variable.Model <> Variable.IM3536U AndAlso Variable.Model <> Variable.IM3523 AndAlso Variable.Model <> Variable.IM3533 AndAlso Variable.Model <> Variable.IM3570 AndAlso Cbx_ANA_Source.Parent.Visible Then
                Variable_lib.InitSweepPoint(Cbx_ANA_Source.SelectedIndex)
            End If

            ' Redraws the values and units for the new source, then reapplies the enabled rules.
            InitSweepPointText()
            InitControlEnable()
        End If
    End Sub

    ''' <summary>
    ''' When the level unit changes, the box shows the stored value for that unit instead of
    ''' converting the typed text, so an unsaved entry is replaced.
    ''' </summary>
    Private Sub Cbx_ANA_LEVEL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_LEVEL.SelectedIndexChanged
        If Me.CanFocus = True Then
            Dim Val As Single
            Select Case Variable.Model
                Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                    ' Uses the same indexes and scaling as InitLevel: 0 dBm, 1 mV from level_v
                    ' times 1000, 2 mA from level_i times 1000.
                    Lbl_ANA_LEVEL_unit.Text = Variable.levelunitStr_IM758X(Cbx_ANA_LEVEL.SelectedIndex)

                    Select Case Cbx_ANA_LEVEL.SelectedIndex
                        Case 0 'Unit:dBm
                            Val = Variable.level_p
                            Tbx_ANA_LEVEL.Text = Functions.ValueToString(Val, "F1")
                        Case 1 'Unit:mV
                            Val = Variable.level_v * 1000
                            Tbx_ANA_LEVEL.Text = Functions.ValueToString(Val, "F0")
                        Case 2 'Unit:mA
                            Val = Variable.level_i * 1000
                            Tbx_ANA_LEVEL.Text = Functions.ValueToString(Val, "F2")
                    End Select

                Case Else
                    Lbl_ANA_LEVEL_unit.Text = Variable.levelunitStr(Cbx_ANA_LEVEL.SelectedIndex)
                    Select Case Cbx_ANA_LEVEL.SelectedIndex
                        Case 0 'Unit:V
                            Tbx_ANA_LEVEL.Text = Functions.ValueToString(Variable.level_v, "0.#####")
                        Case 1 'Unit:cV
                            Tbx_ANA_LEVEL.Text = Functions.ValueToString(Variable.level_cv, "0.#####")
                        Case 2 'Unit:cA
                            Tbx_ANA_LEVEL.Text = Functions.ValueToString(Variable.level_cc, "0.#####")
                    End Select

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Index 0 (manual) enables the range combo and index 1 (auto) disables it, matching InitRange.
    ''' </summary>
    Private Sub Cbx_ANA_RANGE_auto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_RANGE_auto.SelectedIndexChanged
        If Me.CanFocus = True Then
            Select Case Cbx_ANA_RANGE_auto.SelectedIndex
                Case 0
                    Cbx_ANA_RANGE.Enabled = True
                Case 1
                    Cbx_ANA_RANGE.Enabled = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Index 1 (ON) enables the DC bias level box; index 0 disables it.
    ''' </summary>
    Private Sub Cbx_ANA_DCBIAS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_DCBIAS.SelectedIndexChanged
        If Me.CanFocus = True Then
            Select Case Cbx_ANA_DCBIAS.SelectedIndex
                Case 0
                    Tbx_ANA_DCBIAS.Enabled = False
                Case 1
                    Tbx_ANA_DCBIAS.Enabled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs on every tab change, including programmatic ones from InitSweepmode, InitSet and the
    ''' source handler, since it has no CanFocus guard.
    ''' </summary>
    Private Sub Tab_ANA_sweeppoint_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_ANA_sweeppoint.SelectedIndexChanged
        ' Mono raises this event when InitTab re-adds the first page, before a source is chosen.
        If Cbx_ANA_Source.SelectedIndex < 0 Then Exit Sub
        InitSweepPointText()
        InitControlEnable()

        ' Tab 3 disables the point-delay box. Any other tab enables it and reloads the
        ' trigger-delay box from Variable.trig_delay_time, replacing an unsaved edit there.
        Select Case Tab_ANA_sweeppoint.SelectedIndex
            Case 3
                Tbx_ANA_DELAY.Enabled = False
            Case Else
                Tbx_ANA_DELAY.Enabled = True
                InitDelay()
        End Select

    End Sub

    ''' <summary>
    ''' Cancels a tab change before it happens, so the user cannot open a tab that InitControlEnable
    ''' would leave fully disabled.
    ''' </summary>
    Private Sub Tab_ANA_sweeppoint_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles Tab_ANA_sweeppoint.Selecting
        Select Case Variable.Model
            Case Variable.IM3536, Variable.IM3523, Variable.IM3533, Variable.IM3570, Variable.IM3536U
                ' For the IM35xx models with source 2 or 3, moving to tab index 1 or 2 is refused;
                ' e.TabPageIndex counts the pages currently in the control.
                If Cbx_ANA_Source.SelectedIndex = 2 OrElse Cbx_ANA_Source.SelectedIndex = 3 Then
                    If e.TabPageIndex = 1 OrElse e.TabPageIndex = 2 Then
                        e.Cancel = True
                    End If
                End If

        End Select

    End Sub
End Class
