''' <summary>
''' Shows the measurement settings held in the shared Variable module and writes them back. It has
''' an AC group, plus a DC group in LCR mode. On load, InitForm lays out each group as two columns
''' of rows, stacked at a row pitch taken from the designer positions. Rows for settings the current
''' Variable.Model lacks are hidden and skipped, so later rows close up, and the boxes, buttons and
''' form are then sized to fit. InitData copies stored values into the controls, which needs the
''' combo box items InitSource has already loaded. The OK click writes everything back through
''' Variable_lib and closes, Cancel closes without writing, and the SelectedIndexChanged handlers
''' only keep dependent boxes enabled or their texts and units in step.
''' </summary>
Public Class Form_LCR_Set
    ''' <summary>
    ''' InitForm runs before InitData because the combo boxes must hold their items before InitData
    ''' sets SelectedIndex on them. Setting an index at or beyond the item count throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub Form_LCR_Set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--- Icon ---
        If Variable_lib.IsModel35XX Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If

        '--- Initial screen ---
        InitForm()

        '--- Initialize the data ---
        InitData()
    End Sub

#Region " Initial screen "
    ''' <summary>
    ''' Order matters here. InitAC and InitDC read designer positions before moving controls, and
    ''' InitFrame sizes the group boxes from where those controls end up (for example
    ''' Cbx_LCR_DCBIAS_unit.Right), so InitFrame has to run last.
    ''' </summary>
    Private Sub InitForm()
        InitAC()
        InitDC()

        ' Loads combo box items only; no selection is made until InitData runs.
        InitSource()

        InitFrame()
    End Sub

    ''' <summary>
    ''' Picks the AC layout from Variable.mode; a mode other than LCR or TRANSFORMER leaves the AC
    ''' controls where the designer put them.
    ''' </summary>
    Private Sub InitAC()
        Select Case Variable.mode
            Case Variable._MODE.LCR : InitAC_LCR()

            Case Variable._MODE.TRANSFORMER : InitAC_Trans()
        End Select
    End Sub

    ''' <summary>
    ''' Lays out the AC group for LCR mode in two columns. The left column holds FREQ, LEVEL, LIMIT,
    ''' RANGE and LOWZ, and the right holds TRIG, DCBIAS, SPEED, AVG, DELAY and SYNC. A row the
    ''' model lacks is hidden and does not advance the row counter, so every row below it moves up
    ''' by one pitch.
    ''' </summary>
    Private Sub InitAC_LCR()
        ' Anchor grid. The first index is the column slot: 0 and 1 are the left column's first and
        ' second pair, 2 and 3 the right column's. The second index picks which control of the
        ' pair; each row is placed at an anchor plus a multiple of the row pitch.
        Dim Pnt(3, 1) As Point

        ' Anchors must be read before any control moves, because several of them come from
        ' controls that are themselves repositioned further down, such as the TRIG and DCBIAS
        ' controls.
        Pnt(0, 0) = Lbl_LCR_FREQ.Location   'FREQ
        Pnt(0, 1) = Tbx_LCR_FREQ.Location

        ' The second slot mixes sources. Slot (1,0) takes the FREQ unit label's X with the FREQ
        ' text box's Y, and slot (1,1) takes the LEVEL unit label's X with the FREQ unit label's
        ' Y. Rows with a box and a unit use both; FREQ and DELAY use only (1,0).
        Pnt(1, 0).X = Lbl_LCR_FREQ_unit.Left       'FREQ unit
        Pnt(1, 0).Y = Tbx_LCR_FREQ.Top
        Pnt(1, 1).X = Lbl_LCR_LEVEL_unit.Left
        Pnt(1, 1).Y = Lbl_LCR_FREQ_unit.Top

        Pnt(2, 0) = Lbl_LCR_TRIG.Location   'TRIG
        Pnt(2, 1) = Cbx_LCR_TRIG.Location

        ' The right column's second slot is built the same way, from the DCBIAS box and unit combo
        ' X values with Y values from the TRIG row.
        Pnt(3, 0).X = Tbx_LCR_DCBIAS.Left   'DCBIAS
        Pnt(3, 0).Y = Cbx_LCR_TRIG.Top
        Pnt(3, 1).X = Cbx_LCR_DCBIAS_unit.Left
        Pnt(3, 1).Y = Lbl_LCR_TRIG.Top

        Dim h1, h2 As Integer
        ' Row pitch h1 is the designer gap between the FREQ and LEVEL labels, and row v of a
        ' column sits at anchor Y + h1 * v. If those labels were at Top 20 and 48, h1 would be 28
        ' and the fourth row (v = 3) would land at 20 + 84 = 104.
        h1 = Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top                   'control interval
        ' h2 is how far a label sits below a text box in the same row. It is added when a unit
        ' label takes a text box slot (FREQ and DELAY), so the unit lines up with the row's label
        ' rather than with the box.
        h2 = Lbl_LCR_FREQ.Top - Tbx_LCR_FREQ.Top                  'control unit interval

        ' f selects the column (0 left, 2 right) and v counts rows already placed in that column;
        ' both are reset when layout moves to the right column.
        Dim f As Integer = 0                                                          '0:left,2:right    
        Dim v As Integer = 0
        '--- FREQ (All model) ---
        Lbl_LCR_FREQ.Visible = True
        Tbx_LCR_FREQ.Visible = True
        Lbl_LCR_FREQ_unit.Visible = True

        ' Every row repeats this pattern: label at slot (f, 0) and main control at (f, 1), both
        ' lowered by h1 * v, with any second box and unit at (f + 1, 0) and (f + 1, 1).
        Lbl_LCR_FREQ.Left = Pnt(f, 0).X
        Lbl_LCR_FREQ.Top = Pnt(f, 0).Y + (h1 * v)
        Tbx_LCR_FREQ.Left = Pnt(f, 1).X
        Tbx_LCR_FREQ.Top = Pnt(f, 1).Y + (h1 * v)

        ' FREQ has no second box, so its unit label takes slot (f + 1, 0), which carries a text
        ' box Y, and is lowered by h2.
        Lbl_LCR_FREQ_unit.Left = Pnt(f + 1, 0).X
        Lbl_LCR_FREQ_unit.Top = Pnt(f + 1, 0).Y + (h1 * v) + h2
        v += 1

        '--- LEVEL (All model) ---
        Lbl_LCR_LEVEL.Visible = True
        Cbx_LCR_LEVEL.Visible = True
        Tbx_LCR_LEVEL.Visible = True
        Lbl_LCR_LEVEL_unit.Visible = True

        Lbl_LCR_LEVEL.Left = Pnt(f, 0).X
        Lbl_LCR_LEVEL.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_LEVEL.Left = Pnt(f, 1).X
        Cbx_LCR_LEVEL.Top = Pnt(f, 1).Y + (h1 * v)

        Tbx_LCR_LEVEL.Left = Pnt(f + 1, 0).X
        Tbx_LCR_LEVEL.Top = Pnt(f + 1, 0).Y + (h1 * v)
        Lbl_LCR_LEVEL_unit.Left = Pnt(f + 1, 1).X
        Lbl_LCR_LEVEL_unit.Top = Pnt(f + 1, 1).Y + (h1 * v)
        v += 1

        ' Hidden rows skip v += 1, so the next shown row takes their place. For the five IM758X
        ' models LIMIT, RANGE and LOWZ are all hidden, which leaves only FREQ and LEVEL in the
        ' left column.
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                Lbl_LCR_LIMIT.Visible = False
                Cbx_LCR_LIMIT.Visible = False
                Tbx_LCR_LIMIT.Visible = False
                Lbl_LCR_LIMIT_unit.Visible = False
            Case Else
                Lbl_LCR_LIMIT.Visible = True
                Cbx_LCR_LIMIT.Visible = True
                Tbx_LCR_LIMIT.Visible = True
                Lbl_LCR_LIMIT_unit.Visible = True

                Lbl_LCR_LIMIT.Left = Pnt(f, 0).X
                Lbl_LCR_LIMIT.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_LIMIT.Left = Pnt(f, 1).X
                Cbx_LCR_LIMIT.Top = Pnt(f, 1).Y + (h1 * v)

                Tbx_LCR_LIMIT.Left = Pnt(f + 1, 0).X
                Tbx_LCR_LIMIT.Top = Pnt(f + 1, 0).Y + (h1 * v)
                Lbl_LCR_LIMIT_unit.Left = Pnt(f + 1, 1).X
                Lbl_LCR_LIMIT_unit.Top = Pnt(f + 1, 1).Y + (h1 * v)
                v += 1
        End Select
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                Lbl_LCR_RANGE.Visible = False
                Cbx_LCR_RANGE_auto.Visible = False
                Cbx_LCR_RANGE.Visible = False
            Case Else
                Lbl_LCR_RANGE.Visible = True
                Cbx_LCR_RANGE_auto.Visible = True
                Cbx_LCR_RANGE.Visible = True

                Lbl_LCR_RANGE.Left = Pnt(f, 0).X
                Lbl_LCR_RANGE.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_RANGE_auto.Left = Pnt(f, 1).X
                Cbx_LCR_RANGE_auto.Top = Pnt(f, 1).Y + (h1 * v)

                Cbx_LCR_RANGE.Left = Pnt(f + 1, 0).X
                Cbx_LCR_RANGE.Top = Pnt(f + 1, 0).Y + (h1 * v)
                v += 1
        End Select

        ' LOWZ is hidden for IM3533 as well as the IM758X models. It is the last left-column row,
        ' so no v += 1 is needed after it.
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587, Variable.LCR.IM3533
                Lbl_LCR_LOWZ.Visible = False
                Cbx_LCR_LOWZ.Visible = False
            Case Else
                Lbl_LCR_LOWZ.Visible = True
                Cbx_LCR_LOWZ.Visible = True

                Lbl_LCR_LOWZ.Left = Pnt(f, 0).X
                Lbl_LCR_LOWZ.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_LOWZ.Left = Pnt(f, 1).X
                Cbx_LCR_LOWZ.Top = Pnt(f, 1).Y + (h1 * v)
        End Select

        ' Switch to the right column: f = 2 makes the rows use anchors 2 and 3, and v restarts at
        ' the top row.
        f = f + 2                                                           'if space between level_frame and TRIG level_frame, need +1
        v = 0

        '--- TRIG ---
        Lbl_LCR_TRIG.Visible = True
        Cbx_LCR_TRIG.Visible = True
        Lbl_LCR_TRIG.Left = Pnt(f, 0).X
        Lbl_LCR_TRIG.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_TRIG.Left = Pnt(f, 1).X
        Cbx_LCR_TRIG.Top = Pnt(f, 1).Y + (h1 * v)
        v += 1
        ' In LCR mode TRIG is shown but cannot be changed; the OK click still writes its
        ' SelectedIndex through SetTrig.
        Cbx_LCR_TRIG.Enabled = False

        ' DCBIAS is hidden for IM3533 and the IM758X models. For those models SPEED lands at v =
        ' 1, directly under TRIG, instead of at v = 2.
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587, Variable.LCR.IM3533
                Lbl_LCR_DCBIAS.Visible = False
                Cbx_LCR_DCBIAS.Visible = False
                Tbx_LCR_DCBIAS.Visible = False
                Cbx_LCR_DCBIAS_unit.Visible = False
            Case Else
                Lbl_LCR_DCBIAS.Visible = True
                Cbx_LCR_DCBIAS.Visible = True
                Tbx_LCR_DCBIAS.Visible = True
                Cbx_LCR_DCBIAS_unit.Visible = True

                ' DCBIAS uses all four places of the right column: label and switch at f, level
                ' box at (f + 1, 0) and unit combo at (f + 1, 1).
                Lbl_LCR_DCBIAS.Left = Pnt(f, 0).X
                Lbl_LCR_DCBIAS.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_DCBIAS.Left = Pnt(f, 1).X
                Cbx_LCR_DCBIAS.Top = Pnt(f, 1).Y + (h1 * v)

                Tbx_LCR_DCBIAS.Left = Pnt(f + 1, 0).X
                Tbx_LCR_DCBIAS.Top = Pnt(f + 1, 0).Y + (h1 * v)
                Cbx_LCR_DCBIAS_unit.Left = Pnt(f + 1, 1).X
                Cbx_LCR_DCBIAS_unit.Top = Pnt(f + 1, 1).Y + (h1 * v)
                v += 1
        End Select

        '--- SPEED ---
        Lbl_LCR_SPEED.Visible = True
        Cbx_LCR_SPEED.Visible = True

        Lbl_LCR_SPEED.Left = Pnt(f, 0).X
        Lbl_LCR_SPEED.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_SPEED.Left = Pnt(f, 1).X
        Cbx_LCR_SPEED.Top = Pnt(f, 1).Y + (h1 * v)
        v += 1

        '--- AVG (All model) ---
        Lbl_LCR_AVG.Visible = True
        Nbx_LCR_AVG.Visible = True

        Lbl_LCR_AVG.Left = Pnt(f, 0).X
        Lbl_LCR_AVG.Top = Pnt(f, 0).Y + (h1 * v)
        Nbx_LCR_AVG.Left = Pnt(f, 1).X
        Nbx_LCR_AVG.Top = Pnt(f, 1).Y + (h1 * v)
        v += 1

        '--- DELAY (All model) ---
        Lbl_LCR_DELAY.Visible = True
        Tbx_LCR_DELAY.Visible = True
        Lbl_LCR_DELAY_unit.Visible = True

        Lbl_LCR_DELAY.Left = Pnt(f, 0).X
        Lbl_LCR_DELAY.Top = Pnt(f, 0).Y + (h1 * v)
        Tbx_LCR_DELAY.Left = Pnt(f, 1).X
        Tbx_LCR_DELAY.Top = Pnt(f, 1).Y + (h1 * v)

        Lbl_LCR_DELAY_unit.Left = Pnt(f + 1, 0).X
        Lbl_LCR_DELAY_unit.Top = Pnt(f + 1, 0).Y + (h1 * v) + h2
        v += 1

        '--- SYNC ---
        Select Case Variable.Model
            ' SYNC is hidden only for IM3590. Being the last right-column row, hiding it moves no
            ' other row.
            Case Variable.LCR.IM3590
                Lbl_LCR_SYNC.Visible = False
                Cbx_LCR_SYNC.Visible = False
                Tbx_LCR_SYNC_TIME.Visible = False
                Lbl_LCR_SYNC_unit.Visible = False
            Case Else
                Lbl_LCR_SYNC.Visible = True
                Cbx_LCR_SYNC.Visible = True
                Tbx_LCR_SYNC_TIME.Visible = True
                Lbl_LCR_SYNC_unit.Visible = True

                Lbl_LCR_SYNC.Left = Pnt(f, 0).X
                Lbl_LCR_SYNC.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_SYNC.Left = Pnt(f, 1).X
                Cbx_LCR_SYNC.Top = Pnt(f, 1).Y + (h1 * v)

                Tbx_LCR_SYNC_TIME.Left = Pnt(f + 1, 0).X
                Tbx_LCR_SYNC_TIME.Top = Pnt(f + 1, 0).Y + (h1 * v)
                Lbl_LCR_SYNC_unit.Left = Pnt(f + 1, 1).X
                Lbl_LCR_SYNC_unit.Top = Pnt(f + 1, 1).Y + (h1 * v)
        End Select
    End Sub

    ''' <summary>
    ''' Transformer-mode AC layout uses the same anchors and pitch as InitAC_LCR but never checks
    ''' the model. Every left-column row is shown. TRIG and DCBIAS are hidden, so the right column
    ''' runs SPEED, AVG, DELAY, SYNC from v = 0 to v = 3.
    ''' </summary>
    Private Sub InitAC_Trans()
        Dim Pnt(3, 1) As Point

        Pnt(0, 0) = Lbl_LCR_FREQ.Location   'FREQ
        Pnt(0, 1) = Tbx_LCR_FREQ.Location

        Pnt(1, 0).X = Lbl_LCR_FREQ_unit.Left       'FREQ unit
        Pnt(1, 0).Y = Tbx_LCR_FREQ.Top
        Pnt(1, 1).X = Lbl_LCR_LEVEL_unit.Left
        Pnt(1, 1).Y = Lbl_LCR_FREQ_unit.Top

        Pnt(2, 0) = Lbl_LCR_TRIG.Location   'TRIG
        Pnt(2, 1) = Cbx_LCR_TRIG.Location

        Pnt(3, 0).X = Tbx_LCR_DCBIAS.Left   'DCBIAS
        Pnt(3, 0).Y = Cbx_LCR_TRIG.Top
        Pnt(3, 1).X = Cbx_LCR_DCBIAS_unit.Left
        Pnt(3, 1).Y = Lbl_LCR_TRIG.Top

        Dim h1, h2 As Integer
        h1 = Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top                   'control interval
        h2 = Lbl_LCR_FREQ.Top - Tbx_LCR_FREQ.Top                  'control unit interval

        Dim f As Integer = 0                                                          '0:left,2:right    
        Dim v As Integer = 0
        '--- FREQ ---
        Lbl_LCR_FREQ.Visible = True
        Tbx_LCR_FREQ.Visible = True
        Lbl_LCR_FREQ_unit.Visible = True

        Lbl_LCR_FREQ.Left = Pnt(f, 0).X
        Lbl_LCR_FREQ.Top = Pnt(f, 0).Y + (h1 * v)
        Tbx_LCR_FREQ.Left = Pnt(f, 1).X
        Tbx_LCR_FREQ.Top = Pnt(f, 1).Y + (h1 * v)

        Lbl_LCR_FREQ_unit.Left = Pnt(f + 1, 0).X
        Lbl_LCR_FREQ_unit.Top = Pnt(f + 1, 0).Y + (h1 * v) + h2
        v += 1

        '--- LEVEL ---
        Lbl_LCR_LEVEL.Visible = True
        Cbx_LCR_LEVEL.Visible = True

        Tbx_LCR_LEVEL.Visible = True
        Lbl_LCR_LEVEL_unit.Visible = True

        Lbl_LCR_LEVEL.Left = Pnt(f, 0).X
        Lbl_LCR_LEVEL.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_LEVEL.Left = Pnt(f, 1).X
        Cbx_LCR_LEVEL.Top = Pnt(f, 1).Y + (h1 * v)

        Tbx_LCR_LEVEL.Left = Pnt(f + 1, 0).X
        Tbx_LCR_LEVEL.Top = Pnt(f + 1, 0).Y + (h1 * v)
        Lbl_LCR_LEVEL_unit.Left = Pnt(f + 1, 1).X
        Lbl_LCR_LEVEL_unit.Top = Pnt(f + 1, 1).Y + (h1 * v)
        v += 1

        '--- LIMIT ---
        Lbl_LCR_LIMIT.Visible = True
        Cbx_LCR_LIMIT.Visible = True
        Tbx_LCR_LIMIT.Visible = True
        Lbl_LCR_LIMIT_unit.Visible = True

        Lbl_LCR_LIMIT.Left = Pnt(f, 0).X
        Lbl_LCR_LIMIT.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_LIMIT.Left = Pnt(f, 1).X
        Cbx_LCR_LIMIT.Top = Pnt(f, 1).Y + (h1 * v)

        Tbx_LCR_LIMIT.Left = Pnt(f + 1, 0).X
        Tbx_LCR_LIMIT.Top = Pnt(f + 1, 0).Y + (h1 * v)
        Lbl_LCR_LIMIT_unit.Left = Pnt(f + 1, 1).X
        Lbl_LCR_LIMIT_unit.Top = Pnt(f + 1, 1).Y + (h1 * v)
        v += 1

        '--- RANGE ---
        Lbl_LCR_RANGE.Visible = True
        Cbx_LCR_RANGE_auto.Visible = True
        Cbx_LCR_RANGE.Visible = True

        Lbl_LCR_RANGE.Left = Pnt(f, 0).X
        Lbl_LCR_RANGE.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_RANGE_auto.Left = Pnt(f, 1).X
        Cbx_LCR_RANGE_auto.Top = Pnt(f, 1).Y + (h1 * v)

        Cbx_LCR_RANGE.Left = Pnt(f + 1, 0).X
        Cbx_LCR_RANGE.Top = Pnt(f + 1, 0).Y + (h1 * v)
        v += 1

        '--- LOWZ ---
        Lbl_LCR_LOWZ.Visible = True
        Cbx_LCR_LOWZ.Visible = True

        Lbl_LCR_LOWZ.Left = Pnt(f, 0).X
        Lbl_LCR_LOWZ.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_LOWZ.Left = Pnt(f, 1).X
        Cbx_LCR_LOWZ.Top = Pnt(f, 1).Y + (h1 * v)

        ' Right column starts here; with TRIG and DCBIAS hidden, v is still 0 when SPEED is
        ' placed.
        f = f + 2                                                           'if space between level_frame and TRIG level_frame, need +1
        v = 0

        '--- TRIG ---
        Lbl_LCR_TRIG.Visible = False
        Cbx_LCR_TRIG.Visible = False

        '--- DCBIAS ---
        Lbl_LCR_DCBIAS.Visible = False
        Cbx_LCR_DCBIAS.Visible = False
        Tbx_LCR_DCBIAS.Visible = False
        Cbx_LCR_DCBIAS_unit.Visible = False

        '--- SPEED ---
        Lbl_LCR_SPEED.Visible = True
        Cbx_LCR_SPEED.Visible = True

        Lbl_LCR_SPEED.Left = Pnt(f, 0).X
        Lbl_LCR_SPEED.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_SPEED.Left = Pnt(f, 1).X
        Cbx_LCR_SPEED.Top = Pnt(f, 1).Y + (h1 * v)
        v += 1

        '--- AVG ---
        Lbl_LCR_AVG.Visible = True
        Nbx_LCR_AVG.Visible = True

        Lbl_LCR_AVG.Left = Pnt(f, 0).X
        Lbl_LCR_AVG.Top = Pnt(f, 0).Y + (h1 * v)
        Nbx_LCR_AVG.Left = Pnt(f, 1).X
        Nbx_LCR_AVG.Top = Pnt(f, 1).Y + (h1 * v)
        v += 1

        '--- DELAY ---
        Lbl_LCR_DELAY.Visible = True
        Tbx_LCR_DELAY.Visible = True
        Lbl_LCR_DELAY_unit.Visible = True

        Lbl_LCR_DELAY.Left = Pnt(f, 0).X
        Lbl_LCR_DELAY.Top = Pnt(f, 0).Y + (h1 * v)
        Tbx_LCR_DELAY.Left = Pnt(f, 1).X
        Tbx_LCR_DELAY.Top = Pnt(f, 1).Y + (h1 * v)

        Lbl_LCR_DELAY_unit.Left = Pnt(f + 1, 0).X
        Lbl_LCR_DELAY_unit.Top = Pnt(f + 1, 0).Y + (h1 * v) + h2
        v += 1

        '--- SYNC ---
        Lbl_LCR_SYNC.Visible = True
        Cbx_LCR_SYNC.Visible = True
        Tbx_LCR_SYNC_TIME.Visible = True
        Lbl_LCR_SYNC_unit.Visible = True

        Lbl_LCR_SYNC.Left = Pnt(f, 0).X
        Lbl_LCR_SYNC.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_SYNC.Left = Pnt(f, 1).X
        Cbx_LCR_SYNC.Top = Pnt(f, 1).Y + (h1 * v)

        Tbx_LCR_SYNC_TIME.Left = Pnt(f + 1, 0).X
        Tbx_LCR_SYNC_TIME.Top = Pnt(f + 1, 0).Y + (h1 * v)
        Lbl_LCR_SYNC_unit.Left = Pnt(f + 1, 1).X
        Lbl_LCR_SYNC_unit.Top = Pnt(f + 1, 1).Y + (h1 * v)
    End Sub

    ''' <summary>
    ''' DC layout chosen by Variable.mode; in TRANSFORMER mode the whole DC group is hidden.
    ''' </summary>
    Private Sub InitDC()
        Select Case Variable.mode
            Case Variable._MODE.LCR : InitDC_LCR()

            Case Variable._MODE.TRANSFORMER : InitDC_Trans()
        End Select
    End Sub

    ''' <summary>
    ''' Lays out the DC group for LCR mode with the same anchor-plus-pitch scheme, but where the
    ''' column break falls depends on the model. For IM3590 the left column holds LEVEL, LIMIT,
    ''' RANGE and LOWZ, and the right holds SPEED, AVG, DC ADJ and DELAY. Other models put LEVEL,
    ''' RANGE, LOWZ, SPEED and AVG on the left, and DC ADJ (IM7129 only), DC DELAY, ADJ DELAY and
    ''' LINE FREQ on the right.
    ''' </summary>
    Private Sub InitDC_LCR()
        Dim Pnt(3, 1) As Point

        ' Anchors come from the DC controls' designer positions. Slot 0 is the LEVEL label and
        ' combo, slot 1 the LEVEL box and unit, and slot 2 the SPEED label and combo. Slot (3,0)
        ' takes the DELAY unit label's X with the SPEED label's Y and serves the right-column unit
        ' labels.
        Pnt(0, 0) = Lbl_LCR_LEVEL_dc.Location
        Pnt(0, 1) = Cbx_LCR_LEVEL_dc.Location

        Pnt(1, 0) = Tbx_LCR_LEVEL_dc.Location
        Pnt(1, 1) = Lbl_LCR_LEVEL_unit_dc.Location

        Pnt(2, 0) = Lbl_LCR_SPEED_dc.Location
        Pnt(2, 1) = Cbx_LCR_SPEED_dc.Location

        Pnt(3, 0).X = Lbl_LCR_DELAY_unit_dc.Left
        Pnt(3, 0).Y = Lbl_LCR_SPEED_dc.Top

        Dim h1, h2 As Integer
        ' DC row pitch is the designer gap from the LEVEL to the LIMIT label; h2 is the gap from
        ' the LEVEL combo down to its label.
        h1 = Lbl_LCR_LIMIT_dc.Top - Lbl_LCR_LEVEL_dc.Top                   'control interval
        h2 = Lbl_LCR_LEVEL_dc.Top - Cbx_LCR_LEVEL_dc.Top                  'control unit interval

        ' The IM758X models have no DC settings, so the group is hidden and layout stops here.
        ' InitSource, InitData and the OK click skip the DC controls for the same models.
        If Variable.Model = Variable.LCR.IM7580 Or Variable.Model = Variable.LCR.IM7581 Or Variable.Model = Variable.LCR.IM7583 Or Variable.Model = Variable.LCR.IM7585 Or Variable.Model = Variable.LCR.IM7587 Then
            Gbx_LCR_set_dc.Visible = False
            Return
        Else
            Gbx_LCR_set_dc.Visible = True
        End If

        Dim f As Integer = 0                                                          '0:left,2:right    
        Dim v As Integer = 0
        '--- LEVEL ---
        Lbl_LCR_LEVEL_dc.Visible = True
        Cbx_LCR_LEVEL_dc.Visible = True
        Tbx_LCR_LEVEL_dc.Visible = True
        Lbl_LCR_LEVEL_unit_dc.Visible = True

        Lbl_LCR_LEVEL_dc.Left = Pnt(f, 0).X
        Lbl_LCR_LEVEL_dc.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_LEVEL_dc.Left = Pnt(f, 1).X
        Cbx_LCR_LEVEL_dc.Top = Pnt(f, 1).Y + (h1 * v)

        Tbx_LCR_LEVEL_dc.Left = Pnt(f + 1, 0).X
        Tbx_LCR_LEVEL_dc.Top = Pnt(f + 1, 0).Y + (h1 * v)
        Lbl_LCR_LEVEL_unit_dc.Left = Pnt(f + 1, 1).X
        Lbl_LCR_LEVEL_unit_dc.Top = Pnt(f + 1, 1).Y + (h1 * v)
        v += 1

        ' Only IM3590 lets the DC level mode and value be edited; other models show the fixed
        ' values written by InitLevel_dc.
        Select Case Variable.Model
            Case Variable.LCR.IM3590
                Cbx_LCR_LEVEL_dc.Enabled = True
                Tbx_LCR_LEVEL_dc.Enabled = True
            Case Else
                Cbx_LCR_LEVEL_dc.Enabled = False
                Tbx_LCR_LEVEL_dc.Enabled = False
        End Select

        '--- LIMIT ---
        Select Case Variable.Model
            Case Variable.LCR.IM3590
                Lbl_LCR_LIMIT_dc.Visible = True
                Cbx_LCR_LIMIT_dc.Visible = True
                Tbx_LCR_LIMIT_dc.Visible = True
                Lbl_LCR_LIMIT_unit_dc.Visible = True

                Lbl_LCR_LIMIT_dc.Left = Pnt(f, 0).X
                Lbl_LCR_LIMIT_dc.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_LIMIT_dc.Left = Pnt(f, 1).X
                Cbx_LCR_LIMIT_dc.Top = Pnt(f, 1).Y + (h1 * v)

                Tbx_LCR_LIMIT_dc.Left = Pnt(f + 1, 0).X
                Tbx_LCR_LIMIT_dc.Top = Pnt(f + 1, 0).Y + (h1 * v)
                Lbl_LCR_LIMIT_unit_dc.Left = Pnt(f + 1, 1).X
                Lbl_LCR_LIMIT_unit_dc.Top = Pnt(f + 1, 1).Y + (h1 * v)
                v += 1

            Case Else
                Lbl_LCR_LIMIT_dc.Visible = False
                Cbx_LCR_LIMIT_dc.Visible = False
                Tbx_LCR_LIMIT_dc.Visible = False
                Lbl_LCR_LIMIT_unit_dc.Visible = False
        End Select

        '--- RANGE ---
        Lbl_LCR_RANGE_dc.Visible = True
        Cbx_LCR_RANGE_auto_dc.Visible = True
        Cbx_LCR_RANGE_dc.Visible = True

        Lbl_LCR_RANGE_dc.Left = Pnt(f, 0).X
        Lbl_LCR_RANGE_dc.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_RANGE_auto_dc.Left = Pnt(f, 1).X
        Cbx_LCR_RANGE_auto_dc.Top = Pnt(f, 1).Y + (h1 * v)

        Cbx_LCR_RANGE_dc.Left = Pnt(f + 1, 0).X
        Cbx_LCR_RANGE_dc.Top = Pnt(f + 1, 0).Y + (h1 * v)
        v += 1

        '--- LOWZ ---
        Select Case Variable.Model
            Case Variable.LCR.IM3533
                Lbl_LCR_LOWZ_dc.Visible = False
                Cbx_LCR_LOWZ_dc.Visible = False
            Case Else
                Lbl_LCR_LOWZ_dc.Visible = True
                Cbx_LCR_LOWZ_dc.Visible = True

                Lbl_LCR_LOWZ_dc.Left = Pnt(f, 0).X
                Lbl_LCR_LOWZ_dc.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_LOWZ_dc.Left = Pnt(f, 1).X
                Cbx_LCR_LOWZ_dc.Top = Pnt(f, 1).Y + (h1 * v)
                v += 1
        End Select

        ' For IM3590 the left column is complete after four rows, so the break to the right column
        ' comes before SPEED.
        If Variable.Model = Variable.LCR.IM3590 Then
            f = f + 2                                                           'if space between level_frame and TRIG level_frame, need +1
            v = 0
        End If

        '--- SPEED ---
        Lbl_LCR_SPEED_dc.Visible = True
        Cbx_LCR_SPEED_dc.Visible = True

        Lbl_LCR_SPEED_dc.Left = Pnt(f, 0).X
        Lbl_LCR_SPEED_dc.Top = Pnt(f, 0).Y + (h1 * v)
        Cbx_LCR_SPEED_dc.Left = Pnt(f, 1).X
        Cbx_LCR_SPEED_dc.Top = Pnt(f, 1).Y + (h1 * v)
        v += 1

        '--- AVG ---
        Lbl_LCR_AVG_dc.Visible = True
        Nbx_LCR_AVG_dc.Visible = True

        Lbl_LCR_AVG_dc.Left = Pnt(f, 0).X
        Lbl_LCR_AVG_dc.Top = Pnt(f, 0).Y + (h1 * v)
        Nbx_LCR_AVG_dc.Left = Pnt(f, 1).X
        Nbx_LCR_AVG_dc.Top = Pnt(f, 1).Y + (h1 * v)
        v += 1

        ' For other models the break comes after AVG instead; the IM3590 case is empty because its
        ' break already happened. Worked case for IM3533: the left column is LEVEL 0, RANGE 1,
        ' SPEED 2, AVG 3, and the right is DC DELAY 0, ADJ DELAY 1, LINE FREQ 2, since DC ADJ is
        ' hidden.
        Select Case Variable.Model
            Case Variable.LCR.IM3590                                        'if space between level_frame and TRIG level_frame, need +1
            Case Else
                f = f + 2
                v = 0
        End Select

        '--- DC ADJ ---
        Select Case Variable.Model
            ' DC ADJ is shown only for IM3590 and IM7129. For IM7129 it is the first right-column
            ' row and pushes the three rows after it down by one pitch.
            Case Variable.LCR.IM3590, Variable.LCR.IM7129
                Lbl_LCR_DCAdj_dc.Visible = True
                Cbx_LCR_DCAdj_dc.Visible = True

                Lbl_LCR_DCAdj_dc.Left = Pnt(f, 0).X
                Lbl_LCR_DCAdj_dc.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_DCAdj_dc.Left = Pnt(f, 1).X
                Cbx_LCR_DCAdj_dc.Top = Pnt(f, 1).Y + (h1 * v)
                v += 1

            Case Else
                Lbl_LCR_DCAdj_dc.Visible = False
                Cbx_LCR_DCAdj_dc.Visible = False
        End Select

        '--- DELAY ---
        Select Case Variable.Model
            ' The DC trigger delay row exists only for IM3590, as its last right-column row. Its
            ' unit label uses slot (3,0) lowered by h2.
            Case Variable.LCR.IM3590                                        'if space between level_frame and TRIG level_frame, need +1
                Lbl_LCR_DELAY_dc.Visible = True
                Tbx_LCR_DELAY_dc.Visible = True
                Lbl_LCR_DELAY_unit_dc.Visible = True

                Lbl_LCR_DELAY_dc.Left = Pnt(f, 0).X
                Lbl_LCR_DELAY_dc.Top = Pnt(f, 0).Y + (h1 * v)
                Tbx_LCR_DELAY_dc.Left = Pnt(f, 1).X
                Tbx_LCR_DELAY_dc.Top = Pnt(f, 1).Y + (h1 * v)

                Lbl_LCR_DELAY_unit_dc.Left = Pnt(f + 1, 0).X
                Lbl_LCR_DELAY_unit_dc.Top = Pnt(f + 1, 0).Y + (h1 * v) + h2
                v += 1

            Case Else
                Lbl_LCR_DELAY_dc.Visible = False
                Tbx_LCR_DELAY_dc.Visible = False
                Lbl_LCR_DELAY_unit_dc.Visible = False
        End Select

        '--- DC DELAY ---
        Select Case Variable.Model
            ' DC DELAY, ADJ DELAY and LINE FREQ are the reverse case: shown for every model
            ' reaching this point except IM3590.
            Case Variable.LCR.IM3590
                Lbl_LCR_DCDLY_dc.Visible = False
                Tbx_LCR_DCDLY_dc.Visible = False
                Lbl_LCR_DCDLY_unit_dc.Visible = False
            Case Else
                Lbl_LCR_DCDLY_dc.Visible = True
                Tbx_LCR_DCDLY_dc.Visible = True
                Lbl_LCR_DCDLY_unit_dc.Visible = True

                Lbl_LCR_DCDLY_dc.Left = Pnt(f, 0).X
                Lbl_LCR_DCDLY_dc.Top = Pnt(f, 0).Y + (h1 * v)
                Tbx_LCR_DCDLY_dc.Left = Pnt(f, 1).X
                Tbx_LCR_DCDLY_dc.Top = Pnt(f, 1).Y + (h1 * v)

                Lbl_LCR_DCDLY_unit_dc.Left = Pnt(f + 1, 0).X
                Lbl_LCR_DCDLY_unit_dc.Top = Pnt(f + 1, 0).Y + (h1 * v) + h2
                v += 1
        End Select

        '--- ADJ DELAY ---
        Select Case Variable.Model
            Case Variable.LCR.IM3590
                Lbl_LCR_ADJDLY_dc.Visible = False
                Tbx_LCR_ADJDLY_dc.Visible = False
                Lbl_LCR_ADJDLY_unit_dc.Visible = False
            Case Else
                Lbl_LCR_ADJDLY_dc.Visible = True
                Tbx_LCR_ADJDLY_dc.Visible = True
                Lbl_LCR_ADJDLY_unit_dc.Visible = True

                Lbl_LCR_ADJDLY_dc.Left = Pnt(f, 0).X
                Lbl_LCR_ADJDLY_dc.Top = Pnt(f, 0).Y + (h1 * v)
                Tbx_LCR_ADJDLY_dc.Left = Pnt(f, 1).X
                Tbx_LCR_ADJDLY_dc.Top = Pnt(f, 1).Y + (h1 * v)

                Lbl_LCR_ADJDLY_unit_dc.Left = Pnt(f + 1, 0).X
                Lbl_LCR_ADJDLY_unit_dc.Top = Pnt(f + 1, 0).Y + (h1 * v) + h2
                v += 1
        End Select

        '--- LINE FREQ ---
        Select Case Variable.Model
            Case Variable.LCR.IM3590
                Lbl_LCR_LFREQ_dc.Visible = False
                Cbx_LCR_LFREQ_dc.Visible = False
            Case Else
                Lbl_LCR_LFREQ_dc.Visible = True
                Cbx_LCR_LFREQ_dc.Visible = True

                Lbl_LCR_LFREQ_dc.Left = Pnt(f, 0).X
                Lbl_LCR_LFREQ_dc.Top = Pnt(f, 0).Y + (h1 * v)
                Cbx_LCR_LFREQ_dc.Left = Pnt(f, 1).X
                Cbx_LCR_LFREQ_dc.Top = Pnt(f, 1).Y + (h1 * v)
                v += 1
        End Select


        '--- TEMP ---
        Select Case Variable.Model
            ' The temperature settings sit in their own group box, shown only for models outside
            ' IM3590, IM3533 and IM7129. Its base unit label is set from a resource only when the
            ' box is shown. InitData still loads these controls, and the OK click still writes
            ' them, when the box is hidden.
            Case Variable.LCR.IM3590
                Gbx_LCR_set_dc_temp.Visible = False
            Case Variable.LCR.IM3533, Variable.LCR.IM7129
                Gbx_LCR_set_dc_temp.Visible = False
            Case Else
                Gbx_LCR_set_dc_temp.Visible = True
                Lbl_LCR_BASE_unit_dc.Text = My.Resources.DegreeCelsius
        End Select
    End Sub

    ''' <summary>
    ''' Transformer mode shows no DC settings; the OK click also skips DC writes outside LCR mode.
    ''' </summary>
    Private Sub InitDC_Trans()
        Gbx_LCR_set_dc.Visible = False
    End Sub

    ''' <summary>
    ''' Loads combo items for the current model. The IM758X models get their own level list and
    ''' nothing for LIMIT, RANGE, LOWZ, DCBIAS or the DC group, matching the rows InitAC_LCR hides
    ''' and the Init calls InitData skips. Item order has to match the stored index values, because
    ''' the Init methods map Variable fields straight to SelectedIndex.
    ''' </summary>
    Private Sub InitSource()
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                Cbx_LCR_LEVEL.Items.Clear()
                Cbx_LCR_LEVEL.Items.AddRange(Variable.levelStr_IM758X)

                Cbx_LCR_SPEED.Items.Clear()
                Cbx_LCR_SPEED.Items.AddRange(Variable.speedStr)
            Case Else
                Cbx_LCR_LEVEL.Items.Clear()
                Cbx_LCR_LEVEL.Items.AddRange(Variable.levelStr)

                Cbx_LCR_LIMIT.Items.Clear()
                ' OFF is index 0 and ON index 1. The Init methods and enable handlers rely on this
                ' order: 0 disables the dependent box and 1 enables it.
                Cbx_LCR_LIMIT.Items.AddRange(New Object() {"OFF", "ON"})

                Cbx_LCR_RANGE_auto.Items.Clear()
                Cbx_LCR_RANGE_auto.Items.AddRange(Variable.range_autoStr)

                Cbx_LCR_RANGE.Items.Clear()
                Cbx_LCR_RANGE.Items.AddRange(Variable_lib.GetAllRangeStr)

                Cbx_LCR_LOWZ.Items.Clear()
                Cbx_LCR_LOWZ.Items.AddRange(New Object() {"OFF", "ON"})

                Cbx_LCR_DCBIAS.Items.Clear()
                Cbx_LCR_DCBIAS.Items.AddRange(New Object() {"OFF", "ON"})

                Cbx_LCR_SPEED.Items.Clear()
                Cbx_LCR_SPEED.Items.AddRange(Variable.speedStr)
        End Select

        '--- AC ---
        Cbx_LCR_TRIG.Items.Clear()
        ' The TRIG and SYNC lists are loaded for every model and both modes.
        Cbx_LCR_TRIG.Items.AddRange(Variable.trigStr)

        Cbx_LCR_SYNC.Items.Clear()
        Cbx_LCR_SYNC.Items.AddRange(New Object() {"OFF", "ON"})

        '--- DC ---
        Select Case Variable.Model
            ' Empty for IM758X, whose DC group InitDC_LCR hides.
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587

            Case Else
                Cbx_LCR_LEVEL_dc.Items.Clear()
                Cbx_LCR_LEVEL_dc.Items.AddRange(Variable.levelStr)

                Cbx_LCR_LIMIT_dc.Items.Clear()
                Cbx_LCR_LIMIT_dc.Items.AddRange(New Object() {"OFF", "ON"})

                Cbx_LCR_RANGE_auto_dc.Items.Clear()
                Cbx_LCR_RANGE_auto_dc.Items.AddRange(Variable.range_autoStr)

                Cbx_LCR_RANGE_dc.Items.Clear()
                Cbx_LCR_RANGE_dc.Items.AddRange(Variable_lib.GetAllRangeStr)

                Cbx_LCR_LOWZ_dc.Items.Clear()
                Cbx_LCR_LOWZ_dc.Items.AddRange(New Object() {"OFF", "ON"})

                Cbx_LCR_SPEED_dc.Items.Clear()
                Cbx_LCR_SPEED_dc.Items.AddRange(Variable.speedStr)

                Cbx_LCR_DCAdj_dc.Items.Clear()
                Cbx_LCR_DCAdj_dc.Items.AddRange(New Object() {"OFF", "ON"})

                Cbx_LCR_LFREQ_dc.Items.Clear()
                Cbx_LCR_LFREQ_dc.Items.AddRange(Variable.LineFreqStr)

                Cbx_LCR_TEMP_dc.Items.Clear()
                Cbx_LCR_TEMP_dc.Items.AddRange(New Object() {"OFF", "ON"})
        End Select
    End Sub

    ''' <summary>
    ''' Sizes the group boxes, places OK and Cancel, and sizes the form from the final control
    ''' positions, which is why it runs after the layout and fill steps. Heights are whole row
    ''' pitches: AC rows use the FREQ-to-LEVEL gap and DC rows the LEVEL-to-LIMIT gap. Each LCR
    ''' model case ends with Exit Sub.
    ''' </summary>
    Private Sub InitFrame()
        Dim h As Integer
        Select Case Variable.mode
            Case Variable._MODE.LCR
                Select Case Variable.Model
                    Case Variable.LCR.IM3590
                        ' h keeps the designer gap between the AC and DC boxes, so the gap
                        ' survives the AC box being resized.
                        h = Gbx_LCR_set_dc.Top - Gbx_LCR_set.Bottom
                        ' Width reaches the right edge of the DCBIAS unit combo plus a margin
                        ' equal to the FREQ label's left offset, so both sides get the same
                        ' margin.
                        Gbx_LCR_set.Width = Cbx_LCR_DCBIAS_unit.Right + Lbl_LCR_FREQ.Left
                        ' Six AC row pitches; with a pitch of 28 the box would be 168 high.
                        Gbx_LCR_set.Height = (Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top) * 6
                        Gbx_LCR_set_dc.Width = Gbx_LCR_set.Width
                        Gbx_LCR_set_dc.Height = (Lbl_LCR_LIMIT_dc.Top - Lbl_LCR_LEVEL_dc.Top) * 5
                        ' Moves the DC box so it stays h below the resized AC box.
                        Gbx_LCR_set_dc.Top = Gbx_LCR_set.Bottom + h

                        Btn_LCR_set_Cancel.Left = Gbx_LCR_set_dc.Right - Btn_LCR_set_Cancel.Width
                        ' Cancel is right-aligned with the DC box and placed below it, with a gap
                        ' of three times the AC box's Top offset.
                        Btn_LCR_set_Cancel.Top = Gbx_LCR_set_dc.Top + Gbx_LCR_set_dc.Height + (Gbx_LCR_set.Top * 3)

                        ' OK goes left of Cancel with a gap of half a button height. The / makes
                        ' the whole expression a Double, which is rounded half-to-even when
                        ' assigned to Left. With a height of 23 the gap comes out as 11 or 12,
                        ' depending on whether Cancel.Left minus OK.Width is odd or even.
                        Btn_LCR_set_OK.Left = Btn_LCR_set_Cancel.Left - Btn_LCR_set_OK.Width - (Btn_LCR_set_OK.Height / 2)
                        Btn_LCR_set_OK.Top = Btn_LCR_set_Cancel.Top

                        ' Form width adds the DC box's left offset on both sides; height leaves
                        ' two button heights below OK.
                        Me.Width = Gbx_LCR_set_dc.Width + (Gbx_LCR_set_dc.Left * 2)
                        Me.Height = Btn_LCR_set_OK.Bottom + (Btn_LCR_set_OK.Height * 2)
                        Exit Sub

                    ' IM7129 uses seven AC and six DC row pitches instead of six and five;
                    ' otherwise it matches IM3590.
                    Case Variable.LCR.IM7129
                        h = Gbx_LCR_set_dc.Top - Gbx_LCR_set.Bottom
                        Gbx_LCR_set.Width = Cbx_LCR_DCBIAS_unit.Right + Lbl_LCR_FREQ.Left
                        Gbx_LCR_set.Height = (Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top) * 7
                        Gbx_LCR_set_dc.Width = Gbx_LCR_set.Width
                        Gbx_LCR_set_dc.Height = (Lbl_LCR_LIMIT_dc.Top - Lbl_LCR_LEVEL_dc.Top) * 6
                        Gbx_LCR_set_dc.Top = Gbx_LCR_set.Bottom + h

                        Btn_LCR_set_Cancel.Left = Gbx_LCR_set_dc.Right - Btn_LCR_set_Cancel.Width
                        Btn_LCR_set_Cancel.Top = Gbx_LCR_set_dc.Top + Gbx_LCR_set_dc.Height + (Gbx_LCR_set.Top * 3)

                        Btn_LCR_set_OK.Left = Btn_LCR_set_Cancel.Left - Btn_LCR_set_OK.Width - (Btn_LCR_set_OK.Height / 2)
                        Btn_LCR_set_OK.Top = Btn_LCR_set_Cancel.Top

                        Me.Width = Gbx_LCR_set_dc.Width + (Gbx_LCR_set_dc.Left * 2)
                        Me.Height = Btn_LCR_set_OK.Bottom + (Btn_LCR_set_OK.Height * 2)

                        Exit Sub

                    ' IM3533 keeps the IM3590 row counts but takes the width from the SYNC unit
                    ' label, since its DCBIAS row is hidden and its SYNC row is shown.
                    Case Variable.LCR.IM3533
                        h = Gbx_LCR_set_dc.Top - Gbx_LCR_set.Bottom
                        Gbx_LCR_set.Width = Lbl_LCR_SYNC_unit.Right + Lbl_LCR_FREQ.Left
                        Gbx_LCR_set.Height = (Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top) * 6
                        Gbx_LCR_set_dc.Width = Gbx_LCR_set.Width
                        Gbx_LCR_set_dc.Height = (Lbl_LCR_LIMIT_dc.Top - Lbl_LCR_LEVEL_dc.Top) * 5
                        Gbx_LCR_set_dc.Top = Gbx_LCR_set.Bottom + h

                        Btn_LCR_set_Cancel.Left = Gbx_LCR_set_dc.Right - Btn_LCR_set_Cancel.Width
                        Btn_LCR_set_Cancel.Top = Gbx_LCR_set_dc.Top + Gbx_LCR_set_dc.Height + (Gbx_LCR_set.Top * 3)

                        Btn_LCR_set_OK.Left = Btn_LCR_set_Cancel.Left - Btn_LCR_set_OK.Width - (Btn_LCR_set_OK.Height / 2)
                        Btn_LCR_set_OK.Top = Btn_LCR_set_Cancel.Top

                        Me.Width = Gbx_LCR_set_dc.Width + (Gbx_LCR_set_dc.Left * 2)
                        Me.Height = Btn_LCR_set_OK.Bottom + (Btn_LCR_set_OK.Height * 2)
                        Exit Sub

                    ' IM758X has no DC box, so Cancel, OK and the form are sized from the AC box
                    ' alone.
                    Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                        '*** model IM758X ***
                        Gbx_LCR_set.Width = Lbl_LCR_SYNC_unit.Right + Lbl_LCR_FREQ.Left
                        Gbx_LCR_set.Height = (Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top) * 6
                        Btn_LCR_set_Cancel.Left = Gbx_LCR_set.Right - Btn_LCR_set_Cancel.Width
                        Btn_LCR_set_Cancel.Top = Gbx_LCR_set.Top + Gbx_LCR_set.Height + (Gbx_LCR_set.Top * 3)

                        Btn_LCR_set_OK.Left = Btn_LCR_set_Cancel.Left - Btn_LCR_set_OK.Width - (Btn_LCR_set_OK.Height / 2)
                        Btn_LCR_set_OK.Top = Btn_LCR_set_Cancel.Top

                        Me.Width = Gbx_LCR_set.Width + (Gbx_LCR_set.Left * 2)
                        Me.Height = Btn_LCR_set_OK.Bottom + (Btn_LCR_set_OK.Height * 2)

                        Exit Sub

                    ' Other models keep the designer widths of both boxes and change only heights
                    ' and positions.
                    Case Else
                        h = Gbx_LCR_set_dc.Top - Gbx_LCR_set.Bottom
                        Gbx_LCR_set.Height = (Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top) * 7
                        Gbx_LCR_set_dc.Height = (Lbl_LCR_LIMIT_dc.Top - Lbl_LCR_LEVEL_dc.Top) * 6
                        Gbx_LCR_set_dc.Top = Gbx_LCR_set.Bottom + h

                        Btn_LCR_set_Cancel.Left = Gbx_LCR_set_dc.Right - Btn_LCR_set_Cancel.Width
                        Btn_LCR_set_Cancel.Top = Gbx_LCR_set_dc.Top + Gbx_LCR_set_dc.Height + (Gbx_LCR_set.Top * 3)

                        Btn_LCR_set_OK.Left = Btn_LCR_set_Cancel.Left - Btn_LCR_set_OK.Width - (Btn_LCR_set_OK.Height / 2)
                        Btn_LCR_set_OK.Top = Btn_LCR_set_Cancel.Top

                        Me.Width = Gbx_LCR_set_dc.Width + (Gbx_LCR_set_dc.Left * 2)
                        Me.Height = Btn_LCR_set_OK.Bottom + (Btn_LCR_set_OK.Height * 2)
                        Exit Sub

                End Select
            ' Transformer mode is sized like the IM758X case, with no DC box, whatever the model.
            Case Variable._MODE.TRANSFORMER
                '*** Transformer ***
                Gbx_LCR_set.Width = Lbl_LCR_SYNC_unit.Right + Lbl_LCR_FREQ.Left
                Gbx_LCR_set.Height = (Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top) * 6
                Btn_LCR_set_Cancel.Left = Gbx_LCR_set.Right - Btn_LCR_set_Cancel.Width
                Btn_LCR_set_Cancel.Top = Gbx_LCR_set.Top + Gbx_LCR_set.Height + (Gbx_LCR_set.Top * 3)

                Btn_LCR_set_OK.Left = Btn_LCR_set_Cancel.Left - Btn_LCR_set_OK.Width - (Btn_LCR_set_OK.Height / 2)
                Btn_LCR_set_OK.Top = Btn_LCR_set_Cancel.Top

                Me.Width = Gbx_LCR_set.Width + (Gbx_LCR_set.Left * 2)
                Me.Height = Btn_LCR_set_OK.Bottom + (Btn_LCR_set_OK.Height * 2)
        End Select
    End Sub
#End Region

#Region " Initialize the data "
    ''' <summary>
    ''' Loads stored values into the controls. The AC values common to every model come first. The
    ''' IM758X models then skip InitLimit, InitRange, InitLowz, InitDcbias and every DC Init call,
    ''' since their combo boxes were given no items for those settings.
    ''' </summary>
    Private Sub InitData()
        InitFreq()
        InitLevel()
        InitTrig()
        InitSpeed()
        InitAvg()
        InitDelay()
        InitSync()
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587

            Case Else
                InitLimit()
                InitRange()
                InitLowz()
                InitDcbias()
        End Select

        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
            Case Else
                InitLevel_dc()
                InitLimit_dc()
                InitRange_dc()
                InitLowz_dc()
                InitSpeed_dc()
                InitAvg_dc()

                InitDCAdjust()

                InitDelay_dc()
                InitDcDelay_dc()
                InitAdjDelay_dc()
                InitLineFreq()
                InitTemp()
                InitBase()
                InitCoef()
        End Select
    End Sub

    ''' <summary>
    ''' Shows Variable.freq with a per-model format: Hz for most models and MHz for IM758X. A model
    ''' matching none of these cases leaves the box and unit as designed.
    ''' </summary>
    Private Sub InitFreq()
        Select Case Variable.Model
            Case Variable.LCR.IM3590, Variable.LCR.IM7129
                Tbx_LCR_FREQ.Text = Functions.ValueToString(Variable.freq, "F2")
                Lbl_LCR_FREQ_unit.Text = "Hz"

            Case Variable.LCR.IM7136, Variable.LCR.IM3533, Variable.LCR.IM3536, Variable.LCR.IM3570
                Tbx_LCR_FREQ.Text = Functions.ValueToString(Variable.freq, "F3")
                Lbl_LCR_FREQ_unit.Text = "Hz"

            Case Variable.LCR.IM7580
                ' ^ binds tighter than /, so this divides by 1,000,000: 2,500,000 Hz becomes 2.5.
                ' The OK click multiplies by 1000 ^ 2 to get back to Hz.
                Dim freq_mhz As Double = Variable.freq / 1000 ^ 2
                Tbx_LCR_FREQ.Text = Functions.ValueToString(freq_mhz, "F4")
                Lbl_LCR_FREQ_unit.Text = "MHz"


            Case Variable.LCR.IM7581
                Dim freq_mhz As Double = Variable.freq / 1000 ^ 2
                Tbx_LCR_FREQ.Text = Functions.ValueToString(freq_mhz, "F5")
                Lbl_LCR_FREQ_unit.Text = "MHz"

            Case Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                Dim freq_mhz As Double = Variable.freq / 1000 ^ 2
                Tbx_LCR_FREQ.Text = Functions.ValueToString(freq_mhz, "F1")
                Lbl_LCR_FREQ_unit.Text = "MHz"
        End Select
    End Sub

    ''' <summary>
    ''' Selects the stored level mode and shows the value stored for that mode. The combo index is
    ''' Variable.level itself, so item order in levelStr and levelStr_IM758X has to follow the enum
    ''' values.
    ''' </summary>
    Private Sub InitLevel()
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                Cbx_LCR_LEVEL.SelectedIndex = Variable.level
                Lbl_LCR_LEVEL_unit.Text = Variable.levelunitStr_IM758X(Variable.level)
                Select Case Variable.level
                    Case Variable.LEVEL_IM758X.POWER
                        Dim level_p As Single = Variable.level_p
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(level_p, "F1")


                    Case Variable.LEVEL_IM758X.VOLT
                        ' VOLT and CURR are shown scaled by 1000, so 0.25 becomes 250, and the OK
                        ' click divides by 1000 on the way back. POWER is shown unscaled.
                        Dim level_v As Single = (Variable.level_v * 1000)
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(level_v, "F0")

                    Case Variable.LEVEL_IM758X.CURR
                        Dim level_i As Single = (Variable.level_i * 1000)
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(level_i, "F2")
                End Select
            Case Else
                Cbx_LCR_LEVEL.SelectedIndex = Variable.level
                Lbl_LCR_LEVEL_unit.Text = Variable.levelunitStr(Variable.level)
                Select Case Variable.level
                    Case Variable._LEVEL.V
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(Variable.level_v, "0.#####")

                    Case Variable._LEVEL.CV
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(Variable.level_cv, "0.#####")

                    Case Variable._LEVEL.CC
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(Variable.level_cc, "0.#####")
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Only IM3590 loads the stored DC level mode and value; IM7129 shows a fixed 1 and other
    ''' models a fixed 2, both in V mode. Because the OK click writes whatever Tbx_LCR_LEVEL_dc
    ''' holds, those fixed texts are what get applied for those models.
    ''' </summary>
    Private Sub InitLevel_dc()
        Select Case Variable.Model
            Case Variable.LCR.IM3590
                Cbx_LCR_LEVEL_dc.SelectedIndex = Variable.level_dc
                Lbl_LCR_LEVEL_unit_dc.Text = Variable.levelunitStr(Variable.level_dc)
                Select Case Variable.level_dc
                    Case Variable._LEVEL.V
                        Tbx_LCR_LEVEL_dc.Text = Functions.ValueToString(Variable.level_v_dc, "0.#####")

                    Case Variable._LEVEL.CV
                        Tbx_LCR_LEVEL_dc.Text = Functions.ValueToString(Variable.level_cv_dc, "0.#####")

                    Case Variable._LEVEL.CC
                        Tbx_LCR_LEVEL_dc.Text = Functions.ValueToString(Variable.level_cc_dc, "0.#####")
                End Select
            Case Variable.LCR.IM7129
                ' V mode is selected here regardless of Variable.level_dc.
                Cbx_LCR_LEVEL_dc.SelectedIndex = Variable._LEVEL.V
                Lbl_LCR_LEVEL_unit_dc.Text = "V"
                Tbx_LCR_LEVEL_dc.Text = "1"
            Case Else
                Cbx_LCR_LEVEL_dc.SelectedIndex = Variable._LEVEL.V
                Lbl_LCR_LEVEL_unit_dc.Text = "V"
                Tbx_LCR_LEVEL_dc.Text = "2"
        End Select
    End Sub

    ''' <summary>
    ''' When the user picks another level mode, the value box is refilled from the stored value for
    ''' that mode, dropping any text typed for the previous mode. For non-IM758X models the limit
    ''' unit and value follow as well.
    ''' </summary>
    Private Sub Cbx_LCR_LEVEL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_LEVEL.SelectedIndexChanged
        ' Skips the update while the form cannot take focus, as when InitData sets SelectedIndex
        ' before the form is shown. That is why the Init methods set texts and enabled states
        ' themselves; the other handlers use the same guard.
        If Not Me.CanFocus Then Exit Sub

        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                Lbl_LCR_LEVEL_unit.Text = Variable.levelunitStr_IM758X(Cbx_LCR_LEVEL.SelectedIndex)
                Select Case Cbx_LCR_LEVEL.SelectedIndex
                    Case Variable.LEVEL_IM758X.POWER
                        Dim level_p As Single = Variable.level_p
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(level_p, "F1")

                    Case Variable.LEVEL_IM758X.VOLT
                        Dim level_v As Single = (Variable.level_v * 1000)
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(level_v, "F0")

                    Case Variable.LEVEL_IM758X.CURR
                        Dim level_i As Single = (Variable.level_i * 1000)
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(level_i, "F2")
                End Select

            Case Else
                Lbl_LCR_LEVEL_unit.Text = Variable.levelunitStr(Cbx_LCR_LEVEL.SelectedIndex)

                ' The limit follows the level mode: V and CV pair with limit_i, and CC pairs with
                ' limit_v.
                Lbl_LCR_LIMIT_unit.Text = Variable.limitunitStr(Cbx_LCR_LEVEL.SelectedIndex)
                Select Case Cbx_LCR_LEVEL.SelectedIndex
                    Case Variable._LEVEL.V
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(Variable.level_v, "0.#####")
                        Tbx_LCR_LIMIT.Text = Functions.ValueToString(Variable.limit_i, "0.#####")

                    Case Variable._LEVEL.CV
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(Variable.level_cv, "0.#####")
                        Tbx_LCR_LIMIT.Text = Functions.ValueToString(Variable.limit_i, "0.#####")

                    Case Variable._LEVEL.CC
                        Tbx_LCR_LEVEL.Text = Functions.ValueToString(Variable.level_cc, "0.#####")
                        Tbx_LCR_LIMIT.Text = Functions.ValueToString(Variable.limit_v, "0.#####")
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' DC counterpart of the level handler, without a model check. Only IM3590 has the DC level
    ''' combo enabled, so only there can the user trigger it.
    ''' </summary>
    Private Sub Cbx_LCR_LEVEL_dc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_LEVEL_dc.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Lbl_LCR_LEVEL_unit_dc.Text = Variable.levelunitStr(Cbx_LCR_LEVEL_dc.SelectedIndex)
        Lbl_LCR_LIMIT_unit_dc.Text = Variable.limitunitStr(Cbx_LCR_LEVEL_dc.SelectedIndex)

        Select Case Cbx_LCR_LEVEL_dc.SelectedIndex
            Case Variable._LEVEL.V
                Tbx_LCR_LEVEL_dc.Text = Functions.ValueToString(Variable.level_v_dc, "0.#####")
                Tbx_LCR_LIMIT_dc.Text = Functions.ValueToString(Variable.limit_i_dc, "0.#####")

            Case Variable._LEVEL.CV
                Tbx_LCR_LEVEL_dc.Text = Functions.ValueToString(Variable.level_cv_dc, "0.#####")
                Tbx_LCR_LIMIT_dc.Text = Functions.ValueToString(Variable.limit_i_dc, "0.#####")

            Case Variable._LEVEL.CC
                Tbx_LCR_LEVEL_dc.Text = Functions.ValueToString(Variable.level_cc_dc, "0.#####")
                Tbx_LCR_LIMIT_dc.Text = Functions.ValueToString(Variable.limit_v_dc, "0.#####")
        End Select

    End Sub

    ''' <summary>
    ''' Sets the limit switch, then shows limit_i for the V and CV level modes or limit_v for CC.
    ''' </summary>
    Private Sub InitLimit()
        Cbx_LCR_LIMIT.SelectedIndex = Variable.limit
        Select Case Variable.level
            Case Variable._LEVEL.V
                Tbx_LCR_LIMIT.Text = Functions.ValueToString(Variable.limit_i, "0.#####")

            Case Variable._LEVEL.CV
                Tbx_LCR_LIMIT.Text = Functions.ValueToString(Variable.limit_i, "0.#####")

            Case Variable._LEVEL.CC
                Tbx_LCR_LIMIT.Text = Functions.ValueToString(Variable.limit_v, "0.#####")
        End Select
        ' Only indexes 0 and 1 change the box's Enabled state; any other index leaves it as it
        ' was.
        Select Case Cbx_LCR_LIMIT.SelectedIndex
            Case 0
                Tbx_LCR_LIMIT.Enabled = False
            Case 1
                Tbx_LCR_LIMIT.Enabled = True
        End Select
    End Sub

    Private Sub InitLimit_dc()
        Cbx_LCR_LIMIT_dc.SelectedIndex = Variable.limit_dc
        Select Case Variable.level_dc
            Case Variable._LEVEL.V
                Tbx_LCR_LIMIT_dc.Text = Functions.ValueToString(Variable.limit_i_dc, "0.#####")

            Case Variable._LEVEL.CV
                Tbx_LCR_LIMIT_dc.Text = Functions.ValueToString(Variable.limit_i_dc, "0.#####")

            Case Variable._LEVEL.CC
                Tbx_LCR_LIMIT_dc.Text = Functions.ValueToString(Variable.limit_v_dc, "0.#####")
        End Select
        Select Case Cbx_LCR_LIMIT_dc.SelectedIndex
            Case 0
                Tbx_LCR_LIMIT_dc.Enabled = False
            Case 1
                Tbx_LCR_LIMIT_dc.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' range_auto 0 lets a manual range be picked, and 1 locks the range combo. The stored range is
    ''' selected either way, so it reappears if auto is switched off.
    ''' </summary>
    Private Sub InitRange()
        Cbx_LCR_RANGE_auto.SelectedIndex = Variable.range_auto
        Cbx_LCR_RANGE.SelectedIndex = Variable.range
        Select Case Variable.range_auto
            Case 0
                Cbx_LCR_RANGE.Enabled = True
            Case 1
                Cbx_LCR_RANGE.Enabled = False
        End Select
    End Sub

    Private Sub InitRange_dc()
        Cbx_LCR_RANGE_auto_dc.SelectedIndex = Variable.range_auto_dc
        Cbx_LCR_RANGE_dc.SelectedIndex = Variable.range_dc
        Select Case Variable.range_auto_dc
            Case 0
                Cbx_LCR_RANGE_dc.Enabled = True
            Case 1
                Cbx_LCR_RANGE_dc.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same rule as InitRange to user changes: the range combo is usable only while
    ''' auto is index 0.
    ''' </summary>
    Private Sub Cbx_LCR_RANGE_auto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_RANGE_auto.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Select Case Cbx_LCR_RANGE_auto.SelectedIndex
            Case 0
                Cbx_LCR_RANGE.Enabled = True
            Case 1
                Cbx_LCR_RANGE.Enabled = False
        End Select
    End Sub

    Private Sub Cbx_LCR_RANGE_auto_dc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_RANGE_auto_dc.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Select Case Cbx_LCR_RANGE_auto_dc.SelectedIndex
            Case 0
                Cbx_LCR_RANGE_dc.Enabled = True
            Case 1
                Cbx_LCR_RANGE_dc.Enabled = False
        End Select
    End Sub


    ''' <summary>
    ''' lo0 is used directly as the OFF/ON index into the LOWZ combo.
    ''' </summary>
    Private Sub InitLowz()
        Cbx_LCR_LOWZ.SelectedIndex = Variable.lo0
    End Sub

    Private Sub InitLowz_dc()
        Cbx_LCR_LOWZ_dc.SelectedIndex = Variable.lo0_dc
    End Sub

    ''' <summary>
    ''' The bias level is shown even when the switch is OFF; the box is only disabled, and the OK
    ''' click reads it only when the switch ends up _ON.
    ''' </summary>
    Private Sub InitDcbias()
        Cbx_LCR_DCBIAS.SelectedIndex = Variable.dc_bias
        Tbx_LCR_DCBIAS.Text = Functions.ValueToString(Variable.dc_bias_level, "0.#####")
        Select Case Cbx_LCR_DCBIAS.SelectedIndex
            Case 0
                Tbx_LCR_DCBIAS.Enabled = False
            Case 1
                Tbx_LCR_DCBIAS.Enabled = True
        End Select
    End Sub

    Private Sub Cbx_LCR_DCBIAS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_DCBIAS.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Select Case Cbx_LCR_DCBIAS.SelectedIndex
            Case 0
                Tbx_LCR_DCBIAS.Enabled = False
            Case 1
                Tbx_LCR_DCBIAS.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' The TRIG selection is loaded in both modes, though the combo is disabled in LCR mode and
    ''' hidden in transformer mode.
    ''' </summary>
    Private Sub InitTrig()
        Cbx_LCR_TRIG.SelectedIndex = Variable.trig
    End Sub

    Private Sub InitSpeed()
        Cbx_LCR_SPEED.SelectedIndex = Variable.speed
    End Sub

    Private Sub InitSpeed_dc()
        Cbx_LCR_SPEED_dc.SelectedIndex = Variable.speed_dc
    End Sub

    Private Sub InitAvg()
        Nbx_LCR_AVG.Value = Variable.ave_num
    End Sub

    Private Sub InitAvg_dc()
        Nbx_LCR_AVG_dc.Value = Variable.ave_num_dc
    End Sub

    ''' <summary>
    ''' Times are shown with five decimals; the OK click parses them back with StringToSingle.
    ''' </summary>
    Private Sub InitDelay()
        Tbx_LCR_DELAY.Text = Functions.ValueToString(Variable.trig_delay_time, "F5")
    End Sub

    Private Sub InitDelay_dc()
        Tbx_LCR_DELAY_dc.Text = Functions.ValueToString(Variable.trig_delay_time_dc, "F5")
    End Sub

    ''' <summary>
    ''' The sync time is always shown, but the box is editable only while sync is ON (index 1).
    ''' </summary>
    Private Sub InitSync()
        Cbx_LCR_SYNC.SelectedIndex = Variable.trig_sync
        Tbx_LCR_SYNC_TIME.Text = Functions.ValueToString(Variable.trig_sync_time, "F5")
        Select Case Cbx_LCR_SYNC.SelectedIndex
            Case 0
                Tbx_LCR_SYNC_TIME.Enabled = False
            Case 1
                Tbx_LCR_SYNC_TIME.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors InitSync for user changes to the sync switch.
    ''' </summary>
    Private Sub Cbx_LCR_SYNC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_SYNC.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Select Case Cbx_LCR_SYNC.SelectedIndex
            Case 0
                Tbx_LCR_SYNC_TIME.Enabled = False
            Case 1
                Tbx_LCR_SYNC_TIME.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' meas_offset_dc is used directly as the OFF/ON index of the DC ADJ combo.
    ''' </summary>
    Private Sub InitDCAdjust()
        Cbx_LCR_DCAdj_dc.SelectedIndex = Variable.meas_offset_dc
    End Sub

    Private Sub InitDcDelay_dc()
        Tbx_LCR_DCDLY_dc.Text = Functions.ValueToString(Variable.dc_delay_time_dc, "F5")
    End Sub

    Private Sub InitAdjDelay_dc()
        Tbx_LCR_ADJDLY_dc.Text = Functions.ValueToString(Variable.adj_delay_time_dc, "F5")
    End Sub

    Private Sub InitLineFreq()
        Cbx_LCR_LFREQ_dc.SelectedIndex = Variable.line_freq_dc
    End Sub

    ''' <summary>
    ''' Base and coefficient boxes are editable only when the temperature switch is ON (index 1);
    ''' the handler below applies the same rule to user changes.
    ''' </summary>
    Private Sub InitTemp()
        Cbx_LCR_TEMP_dc.SelectedIndex = Variable.temp_dc
        Tbx_LCR_BASE_dc.Enabled = (Cbx_LCR_TEMP_dc.SelectedIndex = 1)
        Tbx_LCR_COEF_dc.Enabled = (Cbx_LCR_TEMP_dc.SelectedIndex = 1)
    End Sub

    ''' <summary>
    ''' Keeps the base and coefficient boxes in step with the temperature switch; indexes other than
    ''' 0 and 1 change nothing.
    ''' </summary>
    Private Sub Cbx_LCR_TEMP_dc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_TEMP_dc.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Select Case Cbx_LCR_TEMP_dc.SelectedIndex
            Case 0
                Tbx_LCR_BASE_dc.Enabled = False
                Tbx_LCR_COEF_dc.Enabled = False
            Case 1
                Tbx_LCR_BASE_dc.Enabled = True
                Tbx_LCR_COEF_dc.Enabled = True
        End Select
    End Sub

    Private Sub InitBase()
        Tbx_LCR_BASE_dc.Text = Functions.ValueToString(Variable.temp_base_dc, "0.#####")
    End Sub

    Private Sub InitCoef()
        Tbx_LCR_COEF_dc.Text = Functions.ValueToString(Variable.temp_coe_dc, "D")
    End Sub

#End Region

#Region " Apply "
    ''' <summary>
    ''' Writes the AC settings first, then the DC settings in LCR mode only. A number box whose text
    ''' does not parse is not written, so that setting keeps its value. The cursor is restored
    ''' before the dialog closes.
    ''' </summary>
    Private Sub Btn_LCR_set_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_set_OK.Click
        ' The current cursor is saved so it can be restored once every setting has been written.
        Dim cursor_type As Windows.Forms.Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' Both buttons are disabled while Variable_lib is being updated, so neither can be clicked
        ' again during the writes.
        Btn_LCR_set_OK.Enabled = False
        Btn_LCR_set_Cancel.Enabled = False

        Dim parsed As Boolean
        Dim value As Double
        '*** AC ***
        '--- freq ---
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                ' IM758X frequency is typed in MHz and converted to Hz, so 2.5 becomes 2,500,000.
                ' A box that fails to parse leaves the stored frequency alone.
                value = Functions.StringToDouble(Tbx_LCR_FREQ.Text, parsed) * (1000 ^ 2)
                If parsed Then Variable_lib.SetFreq(value)
            Case Else
                value = Functions.StringToDouble(Tbx_LCR_FREQ.Text, parsed)
                If parsed Then Variable_lib.SetFreq(value)
        End Select

        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587

            Case Else
                '--- range ---
                Variable_lib.SetRangeAuto(Cbx_LCR_RANGE_auto.SelectedIndex)
                ' Reads Variable.range_auto after SetRangeAuto has been called, so the manual
                ' range is written only when the stored auto flag reads 0 at this point.
                If Variable.range_auto = 0 Then
                    Variable_lib.SetRange(Cbx_LCR_RANGE.SelectedIndex)
                End If

                '--- lo0 ---
                Variable_lib.SetLowZ(Cbx_LCR_LOWZ.SelectedIndex)
        End Select

        '--- level ---
        Variable_lib.SetLevel(Cbx_LCR_LEVEL.SelectedIndex)
        ' The mode index goes to SetLevel first; the parsed value then goes to SetLevelVal
        ' whichever mode was chosen.
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587
                Select Case Cbx_LCR_LEVEL.SelectedIndex
                    Case Variable.LEVEL_IM758X.VOLT, Variable.LEVEL_IM758X.CURR
                        ' Undoes the display scaling for VOLT and CURR: 250 typed becomes 0.25.
                        value = Functions.StringToSingle(Tbx_LCR_LEVEL.Text, parsed) / 1000
                        If parsed Then Variable_lib.SetLevelVal(value)

                    Case Else
                        value = Functions.StringToSingle(Tbx_LCR_LEVEL.Text, parsed)
                        If parsed Then Variable_lib.SetLevelVal(value)
                End Select
            Case Else
                value = Functions.StringToSingle(Tbx_LCR_LEVEL.Text, parsed)
                If parsed Then Variable_lib.SetLevelVal(value)
        End Select

        '--- limit ---
        Select Case Variable.Model
            Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587

            Case Else
                ' The limit value is written whether the limit switch is OFF or ON, unlike the DC
                ' bias and sync values.
                Variable_lib.SetLimit(Cbx_LCR_LIMIT.SelectedIndex)
                value = Functions.StringToSingle(Tbx_LCR_LIMIT.Text, parsed)
                If parsed Then Variable_lib.SetLimitVal(value)

                '--- dc ---
                Variable_lib.SetDcBias(Cbx_LCR_DCBIAS.SelectedIndex)
                ' The bias level is written only when Variable.dc_bias reads _ON after SetDcBias.
                If Variable.dc_bias = Variable._ON Then
                    value = Functions.StringToSingle(Tbx_LCR_DCBIAS.Text, parsed)
                    If parsed Then Variable_lib.SetDcBiasLevel(value)
                End If
        End Select


        '--- trig ---
        Variable_lib.SetTrig(Cbx_LCR_TRIG.SelectedIndex)

        '--- speed ---
        Variable_lib.SetSpeed(Cbx_LCR_SPEED.SelectedIndex)

        '--- avg ---
        Variable_lib.SetAveNum(Nbx_LCR_AVG.Value)

        '--- delay ---
        value = Functions.StringToSingle(Tbx_LCR_DELAY.Text, parsed)
        If parsed Then Variable_lib.SetTrigDelayTime(value)

        '--- sync ---
        Variable_lib.SetTrigSync(Cbx_LCR_SYNC.SelectedIndex)
        ' Same pattern as DC bias: the sync time is written only when the stored sync flag reads
        ' _ON after SetTrigSync.
        If Variable.trig_sync = Variable._ON Then
            value = Functions.StringToSingle(Tbx_LCR_SYNC_TIME.Text, parsed)
            If parsed Then Variable_lib.SetTrigSyncTime(value)
        End If

        ' DC settings are written only in LCR mode and not for IM758X, the same cases in which the
        ' DC group is shown.
        If Variable.mode = Variable._MODE.LCR Then
            '*** DC ***
            Select Case Variable.Model
                Case Variable.LCR.IM7580, Variable.LCR.IM7581, Variable.LCR.IM7583, Variable.LCR.IM7585, Variable.LCR.IM7587

                Case Else
                    '--- level ---
                    Variable_lib.SetLevel_dc(Cbx_LCR_LEVEL_dc.SelectedIndex)
                    ' Written even when the DC level boxes are disabled, so the fixed text from
                    ' InitLevel_dc is what gets applied.
                    value = Functions.StringToSingle(Tbx_LCR_LEVEL_dc.Text, parsed)
                    If parsed Then Variable_lib.SetLevelVal_dc(value)

                    '--- limit ---
                    Variable_lib.SetLimit_dc(Cbx_LCR_LIMIT_dc.SelectedIndex)
                    value = Functions.StringToSingle(Tbx_LCR_LIMIT_dc.Text, parsed)
                    If parsed Then Variable_lib.SetLimitVal_dc(value)

                    '--- range ---
                    Variable_lib.SetRangeAuto_dc(Cbx_LCR_RANGE_auto_dc.SelectedIndex)
                    ' Same check as the AC range: the manual DC range is written only when
                    ' Variable.range_auto_dc reads 0 after SetRangeAuto_dc.
                    If Variable.range_auto_dc = 0 Then
                        Variable_lib.SetRange_dc(Cbx_LCR_RANGE_dc.SelectedIndex)
                    End If

                    '--- lowz ---
                    Variable_lib.SetLowZ_dc(Cbx_LCR_LOWZ_dc.SelectedIndex)

                    '--- speed ---
                    Variable_lib.SetSpeed_dc(Cbx_LCR_SPEED_dc.SelectedIndex)

                    '--- avg ---
                    Variable_lib.SetAveNum_dc(Nbx_LCR_AVG_dc.Value)

                    '--- dc adj ---
                    Variable_lib.SetDCAdj_dc(Cbx_LCR_DCAdj_dc.SelectedIndex)

                    '--- delay ---
                    value = Functions.StringToSingle(Tbx_LCR_DELAY_dc.Text, parsed)
                    ' This delay is parsed here. The DC delay, adj delay, base and coef boxes
                    ' below go to Variable_lib as raw text, so this method does no parsing for
                    ' them.
                    If parsed Then Variable_lib.SetTrigDelayTime_dc(value)

                    '--- dc delay ---
                    Variable_lib.SetDcDelay(Tbx_LCR_DCDLY_dc.Text)

                    '--- adj delay ---
                    Variable_lib.SetAdjDelay(Tbx_LCR_ADJDLY_dc.Text)

                    '--- line freq ---
                    Variable_lib.SetLineFreq(Cbx_LCR_LFREQ_dc.SelectedIndex)

                    '--- temp ---
                    Variable_lib.SetTempAdj(Cbx_LCR_TEMP_dc.SelectedIndex)

                    '--- base & coef ---
                    Variable_lib.SetTempPara(Tbx_LCR_BASE_dc.Text, Tbx_LCR_COEF_dc.Text)
            End Select
        End If

        ' Re-enables the buttons and restores the saved cursor before closing.
        Btn_LCR_set_OK.Enabled = True
        Btn_LCR_set_Cancel.Enabled = True

        Me.Cursor = cursor_type
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Closes without writing; the Init methods only read from Variable, so stored settings stay as
    ''' they were.
    ''' </summary>
    Private Sub Btn_LCR_set_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_set_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same OFF/ON rule as InitLimit, applied to user changes only because of the CanFocus guard.
    ''' </summary>
    Private Sub Cbx_LCR_LIMIT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_LIMIT.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Select Case Cbx_LCR_LIMIT.SelectedIndex
            Case 0
                Tbx_LCR_LIMIT.Enabled = False
            Case 1
                Tbx_LCR_LIMIT.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' DC counterpart of the limit handler, with the same OFF/ON rule as InitLimit_dc.
    ''' </summary>
    Private Sub Cbx_LCR_LIMIT_dc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_LCR_LIMIT_dc.SelectedIndexChanged
        If Not Me.CanFocus Then Exit Sub

        Select Case Cbx_LCR_LIMIT_dc.SelectedIndex
            Case 0
                Tbx_LCR_LIMIT_dc.Enabled = False
            Case 1
                Tbx_LCR_LIMIT_dc.Enabled = True
        End Select
    End Sub

End Class
