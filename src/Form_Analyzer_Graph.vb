''' <summary>
''' Dialog that edits the main analyzer chart's display settings live: X-axis scale, and for each
''' plotted parameter its visibility, series colour, Y-axis scale and major grid. Settings are not
''' kept locally; every control is loaded from, and written straight back to, Form_Analyzer.Chart1
''' and Form_Analyzer.disp_para. On Load, InitFrame lays out the dialog first and InitGraphSet then
''' reads the chart into the controls. Changes are funnelled through RedrawGraph. Models 0 to 4 get
''' four parameter groups spread over ChartArea1 to ChartArea3; any other model gets two groups,
''' both on the axes of ChartArea1.
''' </summary>
Public Class Form_Analyzer_Graph


    ''' <summary>
    ''' Runs InitFrame before InitGraphSet, so the layout and group enabling are settled before the
    ''' controls are filled from the chart.
    ''' </summary>
    Private Sub Form_Analyzer_Graph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The icon depends only on Variable_lib.IsModel35XX; the Model ranges used elsewhere in
        ' this form do not affect it.
        If Variable_lib.IsModel35XX() = True Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If

        ' Both calls run while the form is not yet shown, which is what keeps the CanFocus guards
        ' in the change handlers from firing as InitGraphSet sets SelectedIndex values.
        Call InitFrame()
        Call InitGraphSet()

    End Sub

    ''' <summary>
    ''' Adapts the dialog to Variable.Model: enables each parameter group by whether its para entry
    ''' is nonzero, and for models outside 0 to 4 also removes the third and fourth groups and
    ''' shrinks the form to match.
    ''' </summary>
    Private Sub InitFrame()
        Dim disH As Integer

        Select Case Variable.Model
            Case 0 To 4

                ' For models 0 to 4 the mapping is direct: group N is enabled exactly when
                ' para(N-1) is nonzero.
                Gbx_ANA_Graph_para1.Enabled = If(para(0) = 0, False, True)
                Gbx_ANA_Graph_para2.Enabled = If(para(1) = 0, False, True)
                Gbx_ANA_Graph_para3.Enabled = If(para(2) = 0, False, True)
                Gbx_ANA_Graph_para4.Enabled = If(para(3) = 0, False, True)

            Case Else

                ' disH is how much vertical space the hidden groups free up. For example, a para3
                ' box height of 60 and a para1 top of 20 give disH = 80. The Y group box then
                ' loses 80 pixels, both buttons move up by 80 and the form becomes 80 shorter.
                disH = Gbx_ANA_Graph_para3.Height + Gbx_ANA_Graph_para1.Top
                Gbx_ANA_Graph_y.Height = Gbx_ANA_Graph_y.Height - disH
                Gbx_ANA_Graph_para3.Visible = False
                Gbx_ANA_Graph_para4.Visible = False
                Btn_ANA_set_reset.Top = Btn_ANA_set_reset.Top - disH
                Btn_ANA_set_OK.Top = Btn_ANA_set_OK.Top - disH
                Me.Height = Me.Height - disH

                Select Case Variable.Model
                    Case 9  '36120A

                        Gbx_ANA_Graph_para1.Enabled = If(para(0) = 0, False, True)
                        ' Outside models 0 to 4 the second group follows para(2), not para(1).
                        ' para(1) plays no part in enabling groups for these models.
                        Gbx_ANA_Graph_para2.Enabled = If(para(2) = 0, False, True)

                    Case Else

                        Gbx_ANA_Graph_para1.Enabled = If(para(0) = 0, False, True)
                        Gbx_ANA_Graph_para2.Enabled = If(para(2) = 0, False, True)

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Copies the chart's current state into the controls. In every scale combo, index 0 is linear
    ''' and 1 is logarithmic. In every view combo, index 0 means the parameter is shown. In every
    ''' grid combo, index 0 means the major grid is on. Reset calls it again while the form is
    ''' visible, so any index it changes then re-runs that combo's handler.
    ''' </summary>
    Private Sub InitGraphSet()

        ' X軸
        Select Case Variable.Model
            Case 0 To 4

                ' For models 0 to 4 the X scale can always be changed, whatever the sweep source.
                Cbx_ANA_Graph_x_scale.Enabled = True

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_x_scale.SelectedIndex = 0
                    Case Else
                        Cbx_ANA_Graph_x_scale.SelectedIndex = 1

                End Select
            Case Else

                ' When main_source is DC bias, the X axis is forced to linear and the user cannot
                ' change it. This writes to the chart even during Load.
                If Variable.Sweep.main_source = Variable._SWEEP_MAIN.DCBIAS Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic = False
                    Cbx_ANA_Graph_x_scale.Enabled = False
                Else
                    Cbx_ANA_Graph_x_scale.Enabled = True
                End If

                ' Read after the DC bias branch, so in that case the combo always shows linear.
                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_x_scale.SelectedIndex = 0
                    Case Else
                        Cbx_ANA_Graph_x_scale.SelectedIndex = 1

                End Select

        End Select


        Select Case Variable.Model

            Case 0 To 4

                ' Y左上側(1次側)
                If Form_Analyzer.disp_para(0) = True Then
                    ' disp_para(0) to disp_para(3) hold the visibility of the four parameters and
                    ' are shared with Form_Analyzer.
                    Cbx_ANA_Graph_y_para1_view.SelectedIndex = 0
                Else
                    Cbx_ANA_Graph_y_para1_view.SelectedIndex = 1
                End If

                ' First parameter: Series1, plotted against the primary Y axis of ChartArea1.
                Btn_ANA_Graph_y_para1_color.BackColor = Form_Analyzer.Chart1.Series("Series1").Color

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_y_para1_scale.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para1_scale.SelectedIndex = 1

                End Select

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled

                    Case True
                        Cbx_ANA_Graph_y_para1_grid.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para1_grid.SelectedIndex = 1

                End Select

                ' Y左下側(1次側)
                If Form_Analyzer.disp_para(1) = True Then
                    Cbx_ANA_Graph_y_para2_view.SelectedIndex = 0
                Else
                    Cbx_ANA_Graph_y_para2_view.SelectedIndex = 1
                End If

                ' Second parameter for models 0 to 4: Series3, with its scale and grid read from
                ' the primary Y axis of ChartArea2.
                Btn_ANA_Graph_y_para2_color.BackColor = Form_Analyzer.Chart1.Series("Series3").Color

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 1


                End Select

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY.MajorGrid.Enabled

                    Case True
                        Cbx_ANA_Graph_y_para2_grid.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para2_grid.SelectedIndex = 1

                End Select

                ' Y右上側(2次側)
                If Form_Analyzer.disp_para(2) = True Then
                    Cbx_ANA_Graph_y_para3_view.SelectedIndex = 0
                Else
                    Cbx_ANA_Graph_y_para3_view.SelectedIndex = 1
                End If

                ' Third parameter: Series2 on the secondary Y axis (AxisY2) of ChartArea1.
                Btn_ANA_Graph_y_para3_color.BackColor = Form_Analyzer.Chart1.Series("Series2").Color

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_y_para3_scale.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para3_scale.SelectedIndex = 1

                End Select

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled

                    Case True
                        Cbx_ANA_Graph_y_para3_grid.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para3_grid.SelectedIndex = 1

                End Select

                ' Y右下側(2次側)
                If Form_Analyzer.disp_para(3) = True Then
                    Cbx_ANA_Graph_y_para4_view.SelectedIndex = 0
                Else
                    Cbx_ANA_Graph_y_para4_view.SelectedIndex = 1
                End If
                ' Fourth parameter: Series4, with its scale and grid read from AxisY2 of
                ' ChartArea2.
                Btn_ANA_Graph_y_para4_color.BackColor = Form_Analyzer.Chart1.Series("Series4").Color

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_y_para4_scale.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para4_scale.SelectedIndex = 1

                End Select

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY2.MajorGrid.Enabled

                    Case True
                        Cbx_ANA_Graph_y_para4_grid.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para4_grid.SelectedIndex = 1

                End Select


            ' Other models show only two parameters, both in ChartArea1. The second one moves onto
            ' Series2 and AxisY2, so the same combos point at different chart objects than for
            ' models 0 to 4.
            Case Else


                ' Y左上側(1次側)
                If Form_Analyzer.disp_para(0) = True Then
                    Cbx_ANA_Graph_y_para1_view.SelectedIndex = 0
                Else
                    Cbx_ANA_Graph_y_para1_view.SelectedIndex = 1
                End If

                Btn_ANA_Graph_y_para1_color.BackColor = Form_Analyzer.Chart1.Series("Series1").Color

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_y_para1_scale.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para1_scale.SelectedIndex = 1

                End Select

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled

                    Case True
                        Cbx_ANA_Graph_y_para1_grid.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para1_grid.SelectedIndex = 1

                End Select

                ' Y左下側(1次側)
                If Form_Analyzer.disp_para(1) = True Then
                    Cbx_ANA_Graph_y_para2_view.SelectedIndex = 0
                Else
                    Cbx_ANA_Graph_y_para2_view.SelectedIndex = 1
                End If

                ' The second parameter's colour comes from Series2 here, while for models 0 to 4
                ' it comes from Series3.
                Btn_ANA_Graph_y_para2_color.BackColor = Form_Analyzer.Chart1.Series("Series2").Color

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic

                    Case False
                        Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 1

                End Select

                Select Case Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled

                    Case True
                        Cbx_ANA_Graph_y_para2_grid.SelectedIndex = 0

                    Case Else
                        Cbx_ANA_Graph_y_para2_grid.SelectedIndex = 1

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Single redraw point for the dialog; each applied change ends here so the main chart reflects
    ''' it at once.
    ''' </summary>
    Private Sub RedrawGraph()
        Call Form_Analyzer.DrawGraph()
    End Sub


    ''' <summary>
    ''' X軸スケール変更
    ''' </summary>
    Private Sub Cbx_ANA_Graph_x_scale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_x_scale.SelectedIndexChanged

        ' CanFocus is False while the form is not yet visible, so SelectedIndex values set during
        ' Load only sync the UI and are not written back to the chart.
        If Me.CanFocus = False Then
            Exit Sub
        End If

        If Cbx_ANA_Graph_x_scale.SelectedIndex = 0 Then
            Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic = False
            Select Case Variable.Model
                Case 0 To 4
                    ' For models 0 to 4 the X axis of all three chart areas is switched together,
                    ' so they stay on the same scale.
                    Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisX.IsLogarithmic = False
                    Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisX.IsLogarithmic = False
            End Select

        Else

            ' Log X is refused when sweepcount is not above zero, with the CantsetLog1 message.
            If sweepcount > 0 Then

                ' A False result from CheckMinus(-1) blocks log X with the ChangeLinearX message.
                ' The -1 argument is the X-axis case, while the Y handlers pass 0 to 3.
                If CheckMinus(-1) = False Then
                    MessageBox.Show(My.Resources.ChangeLinearX, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The form is visible at this point, so setting index 0 re-enters this
                    ' handler. That inner run sets linear and redraws, and Exit Sub then skips a
                    ' second redraw.
                    Cbx_ANA_Graph_x_scale.SelectedIndex = 0
                    Exit Sub
                End If

                Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisX.IsLogarithmic = True
                Select Case Variable.Model
                    Case 0 To 4
                        Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisX.IsLogarithmic = True
                        Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisX.IsLogarithmic = True
                End Select

            Else
                MessageBox.Show(My.Resources.CantsetLog1, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Same revert path as above: the re-entered handler applies linear and redraws.
                Cbx_ANA_Graph_x_scale.SelectedIndex = 0
                Exit Sub
            End If

        End If

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' Only flips the shared disp_para flag. Hiding or showing the series is left to
    ''' Form_Analyzer.DrawGraph, reached through RedrawGraph.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para1_view_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para1_view.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        If Cbx_ANA_Graph_y_para1_view.SelectedIndex = 0 Then
            Form_Analyzer.disp_para(0) = True
        Else
            Form_Analyzer.disp_para(0) = False
        End If

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' The series colour and the button face always change together. For models 0 to 4 the axis
    ''' label text also takes the colour, tying the axis visually to its trace.
    ''' </summary>
    Private Sub Btn_ANA_Graph_y_para1_color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_Graph_y_para1_color.Click

        ' ColorDialog is a component shared by all four colour buttons, so its Color starts from
        ' whatever was last picked.
        ColorDialog.AllowFullOpen = True

        If ColorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Form_Analyzer.Chart1.Series("Series1").Color = ColorDialog.Color
            Btn_ANA_Graph_y_para1_color.BackColor = ColorDialog.Color

            Select Case Variable.Model
                Case 0 To 4
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.LabelStyle.ForeColor = ColorDialog.Color
            End Select

            Call RedrawGraph()

        End If

    End Sub

    ''' <summary>
    ''' Log scale needs at least one sweep and a True CheckMinus(0). Otherwise the combo is put back
    ''' to linear after the message.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para1_scale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para1_scale.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        If Cbx_ANA_Graph_y_para1_scale.SelectedIndex = 0 Then
            Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = False
        Else

            ' And does not short-circuit in VB, so CheckMinus(0) is evaluated even when sweepcount
            ' is 0.
            If sweepcount > 0 And CheckMinus(0) Then
                ' Form_Analyzer.LoadGraphScale runs before the axis is switched to logarithmic;
                ' the other model-0-to-4 scale handlers keep the same order.
                Call Form_Analyzer.LoadGraphScale()
                Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.IsLogarithmic = True

            Else
                MessageBox.Show(My.Resources.CantsetLog2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                ' Re-enters this handler with index 0, which sets linear and redraws. Control then
                ' returns here and RedrawGraph runs a second time.
                Cbx_ANA_Graph_y_para1_scale.SelectedIndex = 0
            End If

        End If
        Call RedrawGraph()
    End Sub

    ''' <summary>
    ''' Grid index 0 turns the major grid on; any other index turns it off.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para1_grid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para1_grid.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        If Cbx_ANA_Graph_y_para1_grid.SelectedIndex = 0 Then
            Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled = True
        Else
            Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled = False
        End If

        Call RedrawGraph()


    End Sub

    Private Sub Cbx_ANA_Graph_y_para2_view_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para2_view.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        ' Index 0 shows the second parameter through disp_para(1); the same flag is used for every
        ' model.
        If Cbx_ANA_Graph_y_para2_view.SelectedIndex = 0 Then
            Form_Analyzer.disp_para(1) = True
        Else
            Form_Analyzer.disp_para(1) = False
        End If

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' The target series depends on the model: Series3 for models 0 to 4, Series2 otherwise. That
    ''' matches the mapping InitGraphSet uses for this button.
    ''' </summary>
    Private Sub Btn_ANA_Graph_y_para2_color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_Graph_y_para2_color.Click

        ColorDialog.AllowFullOpen = True

        If ColorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Select Case Variable.Model

                Case 0 To 4
                    Form_Analyzer.Chart1.Series("Series3").Color = ColorDialog.Color
                    Btn_ANA_Graph_y_para2_color.BackColor = ColorDialog.Color
                    ' The colour goes to the ChartArea3 Y-axis labels, while this parameter's grid
                    ' handler acts on ChartArea2.
                    Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisY.LabelStyle.ForeColor = ColorDialog.Color

                Case Else

                    Form_Analyzer.Chart1.Series("Series2").Color = ColorDialog.Color
                    ' Other models leave the axis label colour unchanged and only recolour the
                    ' series and the button.
                    Btn_ANA_Graph_y_para2_color.BackColor = ColorDialog.Color

            End Select

            Call RedrawGraph()

        End If

    End Sub

    ''' <summary>
    ''' For models 0 to 4 the second parameter's scale is applied to the primary Y axis of both
    ''' ChartArea2 and ChartArea3. For other models it goes to AxisY2 of ChartArea1.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para2_scale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para2_scale.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        Select Case Variable.Model

            Case 0 To 4

                If Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 0 Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic = False
                    Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisY.IsLogarithmic = False
                Else
                    ' Same sweep and CheckMinus test as the first parameter, with index 1. A
                    ' failure reverts to linear through a re-entered handler run.
                    If sweepcount > 0 And CheckMinus(1) Then
                        Call Form_Analyzer.LoadGraphScale()
                        Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY.IsLogarithmic = True
                        Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisY.IsLogarithmic = True
                    Else
                        MessageBox.Show(My.Resources.CantsetLog2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 0
                    End If
                End If

            Case Else

                If Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 0 Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = False
                Else
                    If sweepcount > 0 And CheckMinus(1) Then
                        ' Unlike the model 0 to 4 branch, LoadGraphScale is not called before
                        ' switching to log here.
                        Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = True
                    Else
                        MessageBox.Show(My.Resources.CantsetLog2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Cbx_ANA_Graph_y_para2_scale.SelectedIndex = 0
                    End If
                End If

        End Select

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' For models 0 to 4 only ChartArea2's Y grid is toggled, not ChartArea3's, even though the
    ''' scale handler sets both areas.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para2_grid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para2_grid.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        Select Case Variable.Model

            Case 0 To 4

                If Cbx_ANA_Graph_y_para2_grid.SelectedIndex = 0 Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY.MajorGrid.Enabled = True
                Else
                    Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY.MajorGrid.Enabled = False
                End If

            Case Else

                If Cbx_ANA_Graph_y_para2_grid.SelectedIndex = 0 Then
                    ' Other models put the second parameter on AxisY2 of ChartArea1, so its grid
                    ' is toggled there.
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled = True
                Else
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled = False
                End If

        End Select

        Call RedrawGraph()


    End Sub

    Private Sub Cbx_ANA_Graph_y_para3_view_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para3_view.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        ' disp_para(2) is written for every model, though other models hide this parameter's
        ' group.
        If Cbx_ANA_Graph_y_para3_view.SelectedIndex = 0 Then
            Form_Analyzer.disp_para(2) = True
        Else
            Form_Analyzer.disp_para(2) = False
        End If

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' Only models 0 to 4 apply the picked colour, to Series2 and to the AxisY2 labels of
    ''' ChartArea1.
    ''' </summary>
    Private Sub Btn_ANA_Graph_y_para3_color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_Graph_y_para3_color.Click

        ColorDialog.AllowFullOpen = True
        If ColorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Select Case Variable.Model

                Case 0 To 4
                    Form_Analyzer.Chart1.Series("Series2").Color = ColorDialog.Color
                    Btn_ANA_Graph_y_para3_color.BackColor = ColorDialog.Color
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.LabelStyle.ForeColor = ColorDialog.Color
            End Select

            ' Runs whenever the dialog returns OK, including for models where nothing was changed
            ' above.
            Call RedrawGraph()

        End If

    End Sub

    ''' <summary>
    ''' Only models 0 to 4 act on the choice. For other models the combo changes but the chart does
    ''' not, and RedrawGraph still runs.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para3_scale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para3_scale.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        Select Case Variable.Model

            Case 0 To 4

                If Cbx_ANA_Graph_y_para3_scale.SelectedIndex = 0 Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = False
                Else
                    ' CheckMinus(2) is tied to the third parameter. On failure, index 0 re-enters
                    ' the handler and sets AxisY2 of ChartArea1 to linear.
                    If sweepcount > 0 And CheckMinus(2) Then
                        Call Form_Analyzer.LoadGraphScale()
                        Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.IsLogarithmic = True
                    Else
                        MessageBox.Show(My.Resources.CantsetLog2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Cbx_ANA_Graph_y_para3_scale.SelectedIndex = 0
                    End If
                End If

        End Select

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' Grid toggling for the third parameter applies only to models 0 to 4, on AxisY2 of
    ''' ChartArea1.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para3_grid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para3_grid.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        Select Case Variable.Model

            Case 0 To 4

                If Cbx_ANA_Graph_y_para3_grid.SelectedIndex = 0 Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled = True
                Else
                    Form_Analyzer.Chart1.ChartAreas("ChartArea1").AxisY2.MajorGrid.Enabled = False
                End If
        End Select

        Call RedrawGraph()

    End Sub

    Private Sub Cbx_ANA_Graph_y_para4_view_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para4_view.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        ' Index 0 sets disp_para(3) so the fourth parameter is drawn.
        If Cbx_ANA_Graph_y_para4_view.SelectedIndex = 0 Then
            ' グラフ描画
            Form_Analyzer.disp_para(3) = True
        Else
            Form_Analyzer.disp_para(3) = False

        End If


        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' Models 0 to 4 colour Series4 and the ChartArea3 AxisY2 labels. Other models only trigger a
    ''' redraw.
    ''' </summary>
    Private Sub Btn_ANA_Graph_y_para4_color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_Graph_y_para4_color.Click

        ColorDialog.AllowFullOpen = True

        If ColorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Select Case Variable.Model

                Case 0 To 4
                    Form_Analyzer.Chart1.Series("Series4").Color = ColorDialog.Color
                    Btn_ANA_Graph_y_para4_color.BackColor = ColorDialog.Color
                    Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisY2.LabelStyle.ForeColor = ColorDialog.Color
            End Select

            Call RedrawGraph()

        End If

    End Sub

    ''' <summary>
    ''' For models 0 to 4 the fourth parameter's scale is applied to AxisY2 of both ChartArea2 and
    ''' ChartArea3, so the two areas stay consistent.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para4_scale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para4_scale.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        Select Case Variable.Model

            Case 0 To 4

                If Cbx_ANA_Graph_y_para4_scale.SelectedIndex = 0 Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic = False
                    Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisY2.IsLogarithmic = False
                Else
                    ' Uses CheckMinus(3) and, as in the other parameters, calls LoadGraphScale
                    ' before switching the axes to log.
                    If sweepcount > 0 And CheckMinus(3) Then
                        Call Form_Analyzer.LoadGraphScale()
                        Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY2.IsLogarithmic = True
                        Form_Analyzer.Chart1.ChartAreas("ChartArea3").AxisY2.IsLogarithmic = True
                    Else
                        MessageBox.Show(My.Resources.CantsetLog2, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Cbx_ANA_Graph_y_para4_scale.SelectedIndex = 0
                    End If
                End If

        End Select

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' Only ChartArea2's AxisY2 grid is toggled for the fourth parameter, while its scale also
    ''' touches ChartArea3.
    ''' </summary>
    Private Sub Cbx_ANA_Graph_y_para4_grid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_ANA_Graph_y_para4_grid.SelectedIndexChanged

        If Me.CanFocus = False Then
            Exit Sub
        End If

        Select Case Variable.Model

            Case 0 To 4

                If Cbx_ANA_Graph_y_para4_grid.SelectedIndex = 0 Then
                    Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY2.MajorGrid.Enabled = True
                Else
                    Form_Analyzer.Chart1.ChartAreas("ChartArea2").AxisY2.MajorGrid.Enabled = False
                End If

        End Select

        Call RedrawGraph()

    End Sub

    ''' <summary>
    ''' Every change is already applied to the chart, so OK only closes the dialog and keeps nothing
    ''' to roll back.
    ''' </summary>
    Private Sub Btn_ANA_set_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_set_OK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order matters: Form_Analyzer.ResetGraphset changes the chart first, then InitGraphSet
    ''' reads the new state back into the controls.
    ''' </summary>
    Private Sub Btn_ANA_set_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ANA_set_reset.Click

        Call Form_Analyzer.ResetGraphset()
        ' The form is visible here, so each combo whose index changes runs its handler, writes the
        ' reset value back to the chart and redraws.
        Call InitGraphSet()

    End Sub
End Class
