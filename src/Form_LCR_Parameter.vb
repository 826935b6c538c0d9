''' <summary>
''' Lets the user choose up to four measurement parameters from combo boxes and apply them. On load,
''' the lists are filled from GetParaStr, and rows are shown or hidden by mode and Model. The form
''' is then shrunk over the hidden rows, its labels are set, and each box is preselected from para.
''' OK passes the selected indices to SetParameter (mode 0) or SetParameter_Trans (mode 2). In mode
''' 2, offsets are applied that mirror those used when preselecting.
''' </summary>
Public Class Form_LCR_Parameter
    Private Sub Form_LCR_Parameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsModel35XX() Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If

        ' InitPara must run before UpdateCbx_Para, because a SelectedIndex can only be set once
        ' the combo items exist; an index beyond the item count throws.
        Call InitPara()
        Call InitForm()

        Call UpdateLbl_Para()

        Call UpdateCbx_Para()
    End Sub

    Private Sub InitPara()
        Me.Cbx_LCR_Parameter1.Items.Clear()
        Me.Cbx_LCR_Parameter1.Items.AddRange(GetParaStr(0))

        Me.Cbx_LCR_Parameter2.Items.Clear()
        Me.Cbx_LCR_Parameter2.Items.AddRange(GetParaStr(1))

        Me.Cbx_LCR_Parameter3.Items.Clear()
        Me.Cbx_LCR_Parameter3.Items.AddRange(GetParaStr(2))

        Me.Cbx_LCR_Parameter4.Items.Clear()
        Me.Cbx_LCR_Parameter4.Items.AddRange(GetParaStr(3))

        ' Mode 0 shows all four rows, or only rows 1 and 2 when Model is 6. Mode 2 shows rows 1
        ' and 3. Any other mode leaves the designer visibility untouched.
        Select Case mode
            Case 0
                If Model = 6 Then
                    Me.Lbl_PARA1.Visible = True
                    Me.Cbx_LCR_Parameter1.Visible = True
                    Me.Lbl_PARA2.Visible = True
                    Me.Cbx_LCR_Parameter2.Visible = True
                    Me.Lbl_PARA3.Visible = False
                    Me.Cbx_LCR_Parameter3.Visible = False
                    Me.Lbl_PARA4.Visible = False
                    Me.Cbx_LCR_Parameter4.Visible = False
                Else
                    Me.Lbl_PARA1.Visible = True
                    Me.Cbx_LCR_Parameter1.Visible = True
                    Me.Lbl_PARA2.Visible = True
                    Me.Cbx_LCR_Parameter2.Visible = True
                    Me.Lbl_PARA3.Visible = True
                    Me.Cbx_LCR_Parameter3.Visible = True
                    Me.Lbl_PARA4.Visible = True
                    Me.Cbx_LCR_Parameter4.Visible = True
                End If
            Case 2
                Me.Lbl_PARA1.Visible = True
                Me.Cbx_LCR_Parameter1.Visible = True
                Me.Lbl_PARA2.Visible = False
                Me.Cbx_LCR_Parameter2.Visible = False
                Me.Lbl_PARA3.Visible = True
                Me.Cbx_LCR_Parameter3.Visible = True
                Me.Lbl_PARA4.Visible = False
                Me.Cbx_LCR_Parameter4.Visible = False
        End Select
    End Sub

    Private Sub InitForm()
        Dim deltaY As Integer
        Select Case mode
            Case 0
                If Model = 6 Then
                    ' deltaY is the height taken by the hidden rows 3 and 4. For example, row 2 at
                    ' top 50 and row 4 at top 110 give 60, so both buttons and the form move up by
                    ' 60.
                    deltaY = Me.Cbx_LCR_Parameter4.Top - Me.Cbx_LCR_Parameter2.Top
                    Me.Btn_LCR_para_OK.Top = Me.Btn_LCR_para_OK.Top - deltaY
                    Me.Btn_LCR_para_Cancel.Top = Me.Btn_LCR_para_Cancel.Top - deltaY
                    Me.Height = Me.Height - deltaY
                End If
            Case 2
                ' Only the spacing from row 3 to row 4 is removed, so hidden row 2 stays as a
                ' blank gap between rows 1 and 3.
                deltaY = Me.Cbx_LCR_Parameter4.Top - Me.Cbx_LCR_Parameter3.Top
                Me.Btn_LCR_para_OK.Top = Me.Btn_LCR_para_OK.Top - deltaY
                Me.Btn_LCR_para_Cancel.Top = Me.Btn_LCR_para_Cancel.Top - deltaY
                Me.Height = Me.Height - deltaY
        End Select
    End Sub

    Private Sub UpdateLbl_Para()
        Select Case mode
            Case 0
                Me.Lbl_PARA1.Text = My.Resources.Parameter & "1"
                Me.Lbl_PARA2.Text = My.Resources.Parameter & "2"
                Me.Lbl_PARA3.Text = My.Resources.Parameter & "3"
                Me.Lbl_PARA4.Text = My.Resources.Parameter & "4"
            Case 2
                Me.Lbl_PARA1.Text = My.Resources.ParaMeas
                Me.Lbl_PARA3.Text = My.Resources.ParaCalc
        End Select
    End Sub

    Private Sub UpdateCbx_Para()
        Select Case mode
            Case 0
                ' In mode 0, stored para values are used directly as zero-based list indices.
                Me.Cbx_LCR_Parameter1.SelectedIndex = para(0)
                Me.Cbx_LCR_Parameter2.SelectedIndex = para(1)
                Me.Cbx_LCR_Parameter3.SelectedIndex = para(2)
                Me.Cbx_LCR_Parameter4.SelectedIndex = para(3)
            Case 2
                ' Mode 2 lists are zero-based while para holds codes offset by 11 and 19. For
                ' example, para(0) = 13 selects item 2. The OK handler adds the same offsets back,
                ' so both places must change together.
                Me.Cbx_LCR_Parameter1.SelectedIndex = para(0) - 11
                Me.Cbx_LCR_Parameter2.SelectedIndex = 0
                Me.Cbx_LCR_Parameter3.SelectedIndex = para(2) - 19
                Me.Cbx_LCR_Parameter4.SelectedIndex = 0
        End Select
    End Sub

    Private Sub Btn_LCR_para_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_para_OK.Click
        ' Both buttons stay disabled while the parameters are sent, so a repeated click cannot
        ' start a second write.
        Me.Btn_LCR_para_OK.Enabled = False
        Me.Btn_LCR_para_Cancel.Enabled = False
        Select Case mode
            Case 0
                Call SetParameter(Me.Cbx_LCR_Parameter1.SelectedIndex, Me.Cbx_LCR_Parameter2.SelectedIndex, Me.Cbx_LCR_Parameter3.SelectedIndex, Me.Cbx_LCR_Parameter4.SelectedIndex)
            Case 2
                Call SetParameter_Trans(Me.Cbx_LCR_Parameter1.SelectedIndex + 11, Me.Cbx_LCR_Parameter3.SelectedIndex + 19)
        End Select
        Me.Btn_LCR_para_OK.Enabled = True
        Me.Btn_LCR_para_Cancel.Enabled = True
        Me.Close()
    End Sub

    Private Sub Btn_LCR_para_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_para_Cancel.Click
        ' Closes without calling SetParameter, so the selections are discarded.
        Me.Close()
    End Sub
End Class
