' Runs a measurement window whose layout and behaviour depend on two shared values: mode (0 or 2)
' and Model. Form load calls Init_LCR, which sends the format, mode and trigger setup and saves
' the current measurement setting. It then positions the setting rows with the Init methods and
' fills their text from shared setting variables with the Update methods. The trigger buttons and
' a timer both call TrgMeas, which splits the comma-separated reply into four result boxes
' according to the parameter codes in para. Sub-forms open modally and are followed by a text
' refresh, and closing the form writes the saved measurement setting back.
Imports NationalInstruments

Partial Public Class Form_LCR

    ''' <summary>
    ''' Measurement setting read from the instrument during Init_LCR; Form_LCR_FormClosed writes it
    ''' back only when it is not empty, so an empty value means nothing was read and nothing is
    ''' restored.
    ''' </summary>
    Public saveMeasureValid As String = ""
    Private flag_meas As Boolean = False
    Private flag_measbutton As Boolean = False
    ''' <summary>
    ''' Trigger number handed to ExecTrg by TrgMeas: the LCR trigger button sets 1 and the TRANS
    ''' trigger button sets 0. Timer-driven measurements reuse whatever value the last button click
    ''' left, which is 0 until a button is pressed.
    ''' </summary>
    Private trig_no As Integer = 0


    ''' <summary>
    ''' Picks the window icon from IsModel35XX, then runs the full instrument setup and layout
    ''' before the form is shown.
    ''' </summary>
    Private Sub Form_LCR_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If IsModel35XX() = True Then
            Me.Icon = My.Resources.Resources.LCR
        Else
            Me.Icon = My.Resources.Resources.ANA
        End If

        Init_LCR()
    End Sub

    ''' <summary>
    ''' Brings the instrument and the form into step: configures the reply format and mode, saves
    ''' the current measurement setting, either resyncs or resets, then lays out and fills all
    ''' controls. The wait cursor is restored only at the end, after every instrument call has
    ''' returned.
    ''' </summary>
    Private Sub Init_LCR()

        Dim tempmode As Integer
        Dim tmp_cursor As Cursor

        ' Keeps the mode in effect on entry so the reset branch below can send that same mode
        ' again after Reset.
        tempmode = mode

        tmp_cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        ' Runs before any setup command, so whatever error state it checks is examined before
        ' anything below is sent.
        CheckCommandErr()

        ' Format, long format and header are set before the first query, so GetMeasVal here and
        ' the replies TrgMeas later splits on commas are all read under these settings.
        SetDataFormat(_DATAFORMAT.ASCII)
        SetLongFormat(_OFF)
        SetHeader(_OFF)
        SetMode(modeStr(mode))

        ' Only LCR mode (0) sends SetMeasItem, with three zero arguments; TRANS mode leaves the
        ' instrument's items as they are.
        If mode = 0 Then
            SetMeasItem(0, 0, 0)
        End If

        ' When the read fails, saveMeasureValid keeps its previous value, which is empty on a
        ' fresh form, so nothing is restored on close.
        If GetMeasVal() = True Then
            saveMeasureValid = MeasureValid
        End If

        ' Reset is evaluated only for models other than 0 to 4, because OrElse skips it once the
        ' left side is True. Models 0 to 4, or a failed Reset, take the resync branch; a
        ' successful Reset takes the Else branch. Example: Model 2 never calls Reset; Model 9
        ' calls it, and a True result sends modeStr(tempmode) again.
        If Model = 0 Or Model = 1 Or Model = 2 Or Model = 3 Or Model = 4 OrElse Reset() = False Then

            Me.Cursor = Cursors.WaitCursor
            Select Case mode
                Case 0
                    'Measure Function at power ON is ADMT,but Set the data same as the screen like Previous parameters
                    SyncLCRset()
                Case 2
                    'Measure Function at power ON is ADMT,but Set the data same as the screen like Previous parameters
                    SyncTRANSset()
            End Select

        Else

            'M408xA Reset OK
            SetMode(modeStr(tempmode))

        End If


        ' After the branch above, LCR mode sends SetTrig(1) and TRANS mode calls
        ' GetParameter_Trans; any other mode value does neither.
        Select Case mode
            Case 0
                SetTrig(1)

            Case 2
                GetParameter_Trans()

        End Select

        ' Replaces the measurement setting with a fixed value for the life of this window; the
        ' value saved above is what FormClosed puts back.
        SetMeasVal("18")

        ' Every Init and Update method branches on mode and Model; a mode other than 0 or 2 leaves
        ' the designer layout and texts unchanged.
        InitBasicInfo()
        InitDcrInfo()
        InitParameter()
        InitTrig()
        InitMenu()
        InitFrame()

        ' The Update methods copy the shared setting values into the boxes laid out above; the
        ' sub-form handlers call UpdateBasicInfo and UpdateDcrInfo again after those forms close.
        UpdateBasicInfo()
        UpdateDcrInfo()
        UpdateParameter()
        UpdateTrig()
        UpdateButton()
        ' Restores whatever cursor the form had before setup, captured at the start of the method.
        Me.Cursor = tmp_cursor

    End Sub
    '****************************************************
    'Method Name : InitBasicInfo
    'Description : Initializes Basic Info section on Form.
    '*****************************************
    Private Sub InitBasicInfo()
        ' Dispatches on mode; any mode other than 0 or 2 keeps the designer positions.
        Select Case mode
            Case 0 'LCR

                InitBasicInfo_LCR()

            Case 2 'Trans

                InitBasicInfo_Trans()

            Case Else

        End Select

    End Sub
    '****************************************************
    'Method Name : InitBasicInfo_LCR
    'Description : Initializes Basic Info section on Form.
    '*****************************************
    Private Sub InitBasicInfo_LCR()
        ' Ptarray holds two column anchors taken from designer positions: first index 0 is column
        ' 0 (from FREQ) and 1 is column 1 (from TRIG); the second index picks label (0) or text
        ' box (1). They are read before any control is moved, so the anchors are the original
        ' positions.
        Dim Ptarray(1, 1) As Point
        Dim intervalAC As Integer
        Dim PposX As Integer
        Dim PposY As Integer

        '座標の設定
        'Label_LCR_FREQのLocationを取得
        Ptarray(0, 0) = Lbl_LCR_FREQ.Location
        'Text_LCR_FREQのLocationを取得
        Ptarray(0, 1) = Tbx_LCR_FREQ.Location
        'Label_LCR_TRIGのLocationを取得
        Ptarray(1, 0) = Lbl_LCR_TRIG.Location
        'Text_LCR_TRIGのLocationを取得
        Ptarray(1, 1) = Tbx_LCR_TRIG.Location

        ' Row pitch comes from the designer gap between LEVEL and FREQ, read before LEVEL is
        ' moved. Example: FREQ top 20 and LEVEL top 48 give 28, so row 2 of a column sits at
        ' anchor top + 56.
        intervalAC = Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top


        ' PposX selects the column and PposY the row; each shown pair is placed at the column
        ' anchor plus intervalAC times the row, and PposY advances only after a pair is placed, so
        ' hidden pairs leave no gap.
        PposX = 0
        PposY = 0

        Lbl_LCR_FREQ.Visible = True
        Tbx_LCR_FREQ.Visible = True

        ' Column 0, row 0: FREQ lands on its own designer position, since the offset is intervalAC
        ' times 0.
        Lbl_LCR_FREQ.Left = Ptarray(PposX, 0).X
        Lbl_LCR_FREQ.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_FREQ.Left = Ptarray(PposX, 1).X
        Tbx_LCR_FREQ.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        Lbl_LCR_LEVEL.Visible = True
        Tbx_LCR_LEVEL.Visible = True

        Lbl_LCR_LEVEL.Left = Ptarray(PposX, 0).X
        Lbl_LCR_LEVEL.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_LEVEL.Left = Ptarray(PposX, 1).X
        Tbx_LCR_LEVEL.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        'IM核種の場合 Limitの設定肯定
        Select Case Model
            ' Models 0 to 4 hide LIMIT and RANGE without advancing PposY, so those models have
            ' only FREQ and LEVEL in column 0.
            Case 0, 1, 2, 3, 4

                Lbl_LCR_LIMIT.Visible = False
                Tbx_LCR_LIMIT.Visible = False

            Case Else

                Lbl_LCR_LIMIT.Visible = True
                Tbx_LCR_LIMIT.Visible = True

                Lbl_LCR_LIMIT.Left = Ptarray(PposX, 0).X
                Lbl_LCR_LIMIT.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

                Tbx_LCR_LIMIT.Left = Ptarray(PposX, 1).X
                Tbx_LCR_LIMIT.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

                PposY += 1

        End Select

        'IM核種の場合 Rangeの設定肯定
        Select Case Model
            Case 0, 1, 2, 3, 4

                Lbl_LCR_RANGE.Visible = False
                Tbx_LCR_RANGE.Visible = False

            Case Else

                Lbl_LCR_RANGE.Visible = True
                Tbx_LCR_RANGE.Visible = True

                Lbl_LCR_RANGE.Left = Ptarray(PposX, 0).X
                Lbl_LCR_RANGE.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

                Tbx_LCR_RANGE.Left = Ptarray(PposX, 1).X
                Tbx_LCR_RANGE.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

                PposY += 1

        End Select

        'IM核種の場合 Lowzの設定肯定
        Select Case Model
            ' LOWZ is hidden for model 6 as well. No row increment follows the shown case because
            ' column 0 ends here and PposY is reset just below.
            Case 0, 1, 2, 3, 4, 6

                Lbl_LCR_LOWZ.Visible = False
                Tbx_LCR_LOWZ.Visible = False

            Case Else

                Lbl_LCR_LOWZ.Visible = True
                Tbx_LCR_LOWZ.Visible = True

                Lbl_LCR_LOWZ.Left = Ptarray(PposX, 0).X
                Lbl_LCR_LOWZ.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

                Tbx_LCR_LOWZ.Left = Ptarray(PposX, 1).X
                Tbx_LCR_LOWZ.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        End Select

        PposX += 1  '列を1つ進める
        PposY = 0   '行を先頭に戻す

        'IM3536
        Lbl_LCR_TRIG.Visible = True
        Tbx_LCR_TRIG.Visible = True

        Lbl_LCR_TRIG.Left = Ptarray(PposX, 0).X
        Lbl_LCR_TRIG.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_TRIG.Left = Ptarray(PposX, 1).X
        Tbx_LCR_TRIG.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        'IM核種の場合 Dcbiasの設定肯定
        Select Case Model
            ' DCBIAS follows the LOWZ rule: hidden for models 0 to 4 and 6. Example: for Model 2,
            ' SPEED moves up to row 1, AVG to row 2, DELAY to row 3 and SYNC to row 4 of column 1;
            ' for Model 9 DCBIAS takes row 1 and each later pair moves down one pitch.
            Case 0, 1, 2, 3, 4, 6

                Lbl_LCR_DCBIAS.Visible = False
                Tbx_LCR_DCBIAS.Visible = False

            Case Else

                Lbl_LCR_DCBIAS.Visible = True
                Tbx_LCR_DCBIAS.Visible = True

                Lbl_LCR_DCBIAS.Left = Ptarray(PposX, 0).X
                Lbl_LCR_DCBIAS.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

                Tbx_LCR_DCBIAS.Left = Ptarray(PposX, 1).X
                Tbx_LCR_DCBIAS.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

                PposY += 1

        End Select

        'IM3536
        Lbl_LCR_SPEED.Visible = True
        Tbx_LCR_SPEED.Visible = True

        Lbl_LCR_SPEED.Left = Ptarray(PposX, 0).X
        Lbl_LCR_SPEED.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_SPEED.Left = Ptarray(PposX, 1).X
        Tbx_LCR_SPEED.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        'IM3536
        Lbl_LCR_AVG.Visible = True
        Tbx_LCR_AVG.Visible = True

        Lbl_LCR_AVG.Left = Ptarray(PposX, 0).X
        Lbl_LCR_AVG.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_AVG.Left = Ptarray(PposX, 1).X
        Tbx_LCR_AVG.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        'IM3536
        Lbl_LCR_DELAY.Visible = True
        Tbx_LCR_DELAY.Visible = True

        Lbl_LCR_DELAY.Left = Ptarray(PposX, 0).X
        Lbl_LCR_DELAY.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_DELAY.Left = Ptarray(PposX, 1).X
        Tbx_LCR_DELAY.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        'IM3523の場合は非表示
        Select Case Model
            ' Model 5 hides SYNC, and since it is the last pair the hidden case leaves no gap;
            ' every other model shows it on the next free row.
            Case 5
                '3523
                Lbl_LCR_SYNC.Visible = False
                Tbx_LCR_SYNC.Visible = False

            Case Else
                '3536
                Lbl_LCR_SYNC.Visible = True
                Tbx_LCR_SYNC.Visible = True

                Lbl_LCR_SYNC.Left = Ptarray(PposX, 0).X
                Lbl_LCR_SYNC.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

                Tbx_LCR_SYNC.Left = Ptarray(PposX, 1).X
                Tbx_LCR_SYNC.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

                PposY += 1
        End Select

    End Sub

    '****************************************************
    'Method Name : InitBasicInfo_Trans
    'Description : Initializes Basic Info section on Form.
    '*****************************************
    Private Sub InitBasicInfo_Trans()
        ' Uses the same two-column anchors and row pitch as the LCR layout, but shows every
        ' column-0 pair regardless of Model.
        Dim Ptarray(1, 1) As Point
        Dim intervalAC As Integer
        Dim PposX As Integer
        Dim PposY As Integer

        '座標の設定
        'Label_LCR_FREQのLocationを取得
        Ptarray(0, 0) = Lbl_LCR_FREQ.Location
        'Text_LCR_FREQのLocationを取得
        Ptarray(0, 1) = Tbx_LCR_FREQ.Location
        'Label_LCR_TRIGのLocationを取得
        Ptarray(1, 0) = Lbl_LCR_TRIG.Location
        'Text_LCR_TRIGのLocationを取得
        Ptarray(1, 1) = Tbx_LCR_TRIG.Location

        intervalAC = Lbl_LCR_LEVEL.Top - Lbl_LCR_FREQ.Top


        PposX = 0
        PposY = 0

        Lbl_LCR_FREQ.Visible = True
        Tbx_LCR_FREQ.Visible = True

        Lbl_LCR_FREQ.Left = Ptarray(PposX, 0).X
        Lbl_LCR_FREQ.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_FREQ.Left = Ptarray(PposX, 1).X
        Tbx_LCR_FREQ.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        Lbl_LCR_LEVEL.Visible = True
        Tbx_LCR_LEVEL.Visible = True

        Lbl_LCR_LEVEL.Left = Ptarray(PposX, 0).X
        Lbl_LCR_LEVEL.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_LEVEL.Left = Ptarray(PposX, 1).X
        Tbx_LCR_LEVEL.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        Lbl_LCR_LIMIT.Visible = True
        Tbx_LCR_LIMIT.Visible = True

        Lbl_LCR_LIMIT.Left = Ptarray(PposX, 0).X
        Lbl_LCR_LIMIT.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_LIMIT.Left = Ptarray(PposX, 1).X
        Tbx_LCR_LIMIT.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        Lbl_LCR_RANGE.Visible = True
        Tbx_LCR_RANGE.Visible = True

        Lbl_LCR_RANGE.Left = Ptarray(PposX, 0).X
        Lbl_LCR_RANGE.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_RANGE.Left = Ptarray(PposX, 1).X
        Tbx_LCR_RANGE.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        Lbl_LCR_LOWZ.Visible = True
        Tbx_LCR_LOWZ.Visible = True

        Lbl_LCR_LOWZ.Left = Ptarray(PposX, 0).X
        Lbl_LCR_LOWZ.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_LOWZ.Left = Ptarray(PposX, 1).X
        Tbx_LCR_LOWZ.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposX += 1  '列を1つ進める
        PposY = 0   '行を先頭に戻す

        'IM3536
        Lbl_LCR_TRIG.Visible = False
        Tbx_LCR_TRIG.Visible = False

        'IM核種の場合 Dcbiasの設定肯定
        Lbl_LCR_DCBIAS.Visible = False
        Tbx_LCR_DCBIAS.Visible = False

        'IM3536
        Lbl_LCR_SPEED.Visible = True
        Tbx_LCR_SPEED.Visible = True

        Lbl_LCR_SPEED.Left = Ptarray(PposX, 0).X
        Lbl_LCR_SPEED.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_SPEED.Left = Ptarray(PposX, 1).X
        Tbx_LCR_SPEED.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        'IM3536
        Lbl_LCR_AVG.Visible = True
        Tbx_LCR_AVG.Visible = True

        Lbl_LCR_AVG.Left = Ptarray(PposX, 0).X
        Lbl_LCR_AVG.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_AVG.Left = Ptarray(PposX, 1).X
        Tbx_LCR_AVG.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        'IM3536
        Lbl_LCR_DELAY.Visible = True
        Tbx_LCR_DELAY.Visible = True

        Lbl_LCR_DELAY.Left = Ptarray(PposX, 0).X
        Lbl_LCR_DELAY.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_DELAY.Left = Ptarray(PposX, 1).X
        Tbx_LCR_DELAY.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)

        PposY += 1

        Lbl_LCR_SYNC.Visible = True
        Tbx_LCR_SYNC.Visible = True

        Lbl_LCR_SYNC.Left = Ptarray(PposX, 0).X
        Lbl_LCR_SYNC.Top = Ptarray(PposX, 0).Y + (intervalAC * PposY)

        Tbx_LCR_SYNC.Left = Ptarray(PposX, 1).X
        Tbx_LCR_SYNC.Top = Ptarray(PposX, 1).Y + (intervalAC * PposY)



    End Sub
    '****************************************************
    'Method Name : InitDcrInfo
    'Description : Initializes Dcr Info section on Form.
    '*****************************************
    Private Sub InitDcrInfo()
        ' Dispatches on mode like InitBasicInfo; in TRANS mode the DC group is replaced by the
        ' model picture.
        Select Case mode
            Case 0 'LCR

                InitDcrInfo_LCR()

            Case 2 'Trans

                InitDcrInfo_Trans()

            Case Else

        End Select


    End Sub
    '****************************************************
    'Method Name : InitDcrInfo_LCR
    'Description : Initializes Dcr Info section on Form.
    '*****************************************
    Private Sub InitDcrInfo_LCR()
        ' Column anchors for the DC group: column 0 from DC_LEVEL and column 1 from DC_SPEED, each
        ' as label and text box positions.
        Dim Ptarray(1, 1) As Point
        Dim intervalDC As Integer
        Dim PposX As Integer
        Dim PposY As Integer

        '座標の設定
        'Label_LCR_DC_LEVELのLocationを取得
        Ptarray(0, 0) = Lbl_LCR_DC_LEVEL.Location
        'Text_LCR_DC_LEVELのLocationを取得
        Ptarray(0, 1) = Tbx_LCR_DC_LEVEL.Location
        'Label_LCR_DC_SPEEDのLocationを取得
        Ptarray(1, 0) = Lbl_LCR_DC_SPEED.Location
        'Text_LCR_DC_SPEEDのLocationを取得
        Ptarray(1, 1) = Tbx_LCR_DC_SPEED.Location

        ' Row pitch for the DC group is the designer gap between DC_LIMIT and DC_LEVEL, read
        ' before either is moved.
        intervalDC = Lbl_LCR_DC_LIMIT.Top - Lbl_LCR_DC_LEVEL.Top

        'IM3520系なら、DC項目を表示しない
        Select Case Model
            ' Models 0 to 4 hide the whole DC group, so none of the placement below runs and
            ' PictBox_Model keeps its designer visibility.
            Case 0, 1, 2, 3, 4

                Gbx_DC_set.Visible = False

            Case Else
                'IM3536

                Gbx_DC_set.Visible = True

                PposX = 0
                PposY = 0

                Lbl_LCR_DC_LEVEL.Visible = True
                Tbx_LCR_DC_LEVEL.Visible = True

                Lbl_LCR_DC_LEVEL.Left = Ptarray(PposX, 0).X
                Lbl_LCR_DC_LEVEL.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                Tbx_LCR_DC_LEVEL.Left = Ptarray(PposX, 1).X
                Tbx_LCR_DC_LEVEL.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                PposY += 1

                ' DC_LIMIT appears only for model 5, so on other models RANGE moves up into row 1.
                Select Case Model
                    Case 5

                        Lbl_LCR_DC_LIMIT.Visible = True
                        Tbx_LCR_DC_LIMIT.Visible = True

                        Lbl_LCR_DC_LIMIT.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_LIMIT.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_LIMIT.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_LIMIT.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                    Case Else

                        Lbl_LCR_DC_LIMIT.Visible = False
                        Tbx_LCR_DC_LIMIT.Visible = False

                End Select

                Lbl_LCR_DC_RANGE.Visible = True
                Tbx_LCR_DC_RANGE.Visible = True

                Lbl_LCR_DC_RANGE.Left = Ptarray(PposX, 0).X
                Lbl_LCR_DC_RANGE.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                Tbx_LCR_DC_RANGE.Left = Ptarray(PposX, 1).X
                Tbx_LCR_DC_RANGE.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                PposY += 1

                ' DC_LOWZ is hidden only for model 6, which shifts SPEED and AVG up one row on
                ' that model.
                Select Case Model
                    Case 6

                        Lbl_LCR_DC_LOWZ.Visible = False
                        Tbx_LCR_DC_LOWZ.Visible = False

                    Case Else

                        Lbl_LCR_DC_LOWZ.Visible = True
                        Tbx_LCR_DC_LOWZ.Visible = True

                        Lbl_LCR_DC_LOWZ.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_LOWZ.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_LOWZ.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_LOWZ.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                End Select

                ' Where column 0 ends depends on the model: model 5 breaks to column 1 before
                ' SPEED, every other model after AVG. Model 5 trace: column 0 holds LEVEL, LIMIT,
                ' RANGE, LOWZ in rows 0 to 3; column 1 holds SPEED, AVG, DCADJ, DELAY in rows 0 to
                ' 3.
                Select Case Model
                    Case 5
                        PposX += 1  '列を1つ進める
                        PposY = 0   '行を先頭に戻す

                    Case Else
                End Select

                Lbl_LCR_DC_SPEED.Visible = True
                Tbx_LCR_DC_SPEED.Visible = True

                Lbl_LCR_DC_SPEED.Left = Ptarray(PposX, 0).X
                Lbl_LCR_DC_SPEED.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                Tbx_LCR_DC_SPEED.Left = Ptarray(PposX, 1).X
                Tbx_LCR_DC_SPEED.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                PposY += 1

                Lbl_LCR_DC_AVG.Visible = True
                Tbx_LCR_DC_AVG.Visible = True

                Lbl_LCR_DC_AVG.Left = Ptarray(PposX, 0).X
                Lbl_LCR_DC_AVG.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                Tbx_LCR_DC_AVG.Left = Ptarray(PposX, 1).X
                Tbx_LCR_DC_AVG.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                PposY += 1

                ' Model 9 trace: column 0 holds LEVEL, RANGE, LOWZ, SPEED, AVG in rows 0 to 4;
                ' after this break column 1 holds DCADJ, DCDLY, ADJDLY, LINE in rows 0 to 3, with
                ' DELAY and TEMP hidden. Column 1 is anchored at DC_SPEED's designer position, so
                ' on these models SPEED is moved away from it.
                Select Case Model
                    Case 5

                    Case Else
                        PposX += 1  '列を1つ進める
                        PposY = 0   '行を先頭に戻す
                End Select

                ' DCADJ is shown only for models 5 and 9; on other models DCDLY becomes the first
                ' row of column 1.
                Select Case Model
                    Case 5, 9
                        Lbl_LCR_DC_DCADJ.Visible = True
                        Tbx_LCR_DC_DCADJ.Visible = True

                        Lbl_LCR_DC_DCADJ.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_DCADJ.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_DCADJ.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_DCADJ.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                    Case Else

                        Lbl_LCR_DC_DCADJ.Visible = False
                        Tbx_LCR_DC_DCADJ.Visible = False

                End Select

                ' DC_DELAY is shown only for model 5, while DCDLY, ADJDLY and LINE below are shown
                ' for every model except 5, so the two sets never appear together.
                Select Case Model
                    Case 5
                        Lbl_LCR_DC_DELAY.Visible = True
                        Tbx_LCR_DC_DELAY.Visible = True

                        Lbl_LCR_DC_DELAY.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_DELAY.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_DELAY.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_DELAY.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                    Case Else

                        Lbl_LCR_DC_DELAY.Visible = False
                        Tbx_LCR_DC_DELAY.Visible = False

                End Select

                Select Case Model
                    Case 5
                        Lbl_LCR_DC_DCDLY.Visible = False
                        Tbx_LCR_DC_DCDLY.Visible = False

                    Case Else
                        Lbl_LCR_DC_DCDLY.Visible = True
                        Tbx_LCR_DC_DCDLY.Visible = True

                        Lbl_LCR_DC_DCDLY.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_DCDLY.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_DCDLY.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_DCDLY.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                End Select

                Select Case Model
                    Case 5
                        Lbl_LCR_DC_ADJDLY.Visible = False
                        Tbx_LCR_DC_ADJDLY.Visible = False

                    Case Else
                        Lbl_LCR_DC_ADJDLY.Visible = True
                        Tbx_LCR_DC_ADJDLY.Visible = True

                        Lbl_LCR_DC_ADJDLY.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_ADJDLY.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_ADJDLY.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_ADJDLY.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                End Select

                Select Case Model
                    Case 5
                        Lbl_LCR_DC_LINE.Visible = False
                        Tbx_LCR_DC_LINE.Visible = False

                    Case Else
                        Lbl_LCR_DC_LINE.Visible = True
                        Tbx_LCR_DC_LINE.Visible = True

                        Lbl_LCR_DC_LINE.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_LINE.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_LINE.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_LINE.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                End Select

                ' TEMP is hidden for models 5, 6 and 9; for any other model it is placed as the
                ' last row of column 1.
                Select Case Model
                    Case 5, 6, 9

                        Lbl_LCR_DC_TEMP.Visible = False
                        Tbx_LCR_DC_TEMP.Visible = False

                    Case Else

                        Lbl_LCR_DC_TEMP.Visible = True
                        Tbx_LCR_DC_TEMP.Visible = True

                        Lbl_LCR_DC_TEMP.Left = Ptarray(PposX, 0).X
                        Lbl_LCR_DC_TEMP.Top = Ptarray(PposX, 0).Y + (intervalDC * PposY)

                        Tbx_LCR_DC_TEMP.Left = Ptarray(PposX, 1).X
                        Tbx_LCR_DC_TEMP.Top = Ptarray(PposX, 1).Y + (intervalDC * PposY)

                        PposY += 1

                End Select

                ' In LCR mode the model picture is hidden whenever the DC group is shown; for
                ' models 0 to 4 this line is not reached.
                PictBox_Model.Visible = False

        End Select

    End Sub

    '****************************************************
    'Method Name : InitDcrInfo_Trans
    'Description : Initializes Dcr Info section on Form.
    '*****************************************
    Private Sub InitDcrInfo_Trans()

        ' TRANS mode always hides the DC group and shows the model picture in its place; InitFrame
        ' positions it and UpdateDcrInfo sets its image from para(2) on models other than 0 to 4.
        Gbx_DC_set.Visible = False
        PictBox_Model.Visible = True

    End Sub
    '****************************************************
    'Method Name : InitParameter
    'Description : Initializes Parameter Button section on Form.
    '*****************************************
    Private Sub InitParameter()
        Select Case mode
            Case 0 'LCR
                InitParameter_LCR()
            Case 2 'Trans
                InitParameter_Trans()
            Case Else
        End Select
    End Sub
    '****************************************************
    'Method Name : InitParameter_LCR
    'Description : Initializes Parameter Button section on Form.
    '*****************************************
    Private Sub InitParameter_LCR()

        ' Model 6 shows only the first two parameter buttons and result boxes; every other model
        ' shows all four. InitFrame follows the same split, placing the groups under para3 for
        ' model 6 and under para4 otherwise.
        Select Case Model

            Case 6

                Btn_LCR_para1.Visible = True
                Tbx_LCR_para1.Visible = True

                Btn_LCR_para2.Visible = True
                Tbx_LCR_para2.Visible = True

                Btn_LCR_para3.Visible = False
                Tbx_LCR_para3.Visible = False

                Btn_LCR_para4.Visible = False
                Tbx_LCR_para4.Visible = False

            Case Else

                Btn_LCR_para1.Visible = True
                Tbx_LCR_para1.Visible = True

                Btn_LCR_para2.Visible = True
                Tbx_LCR_para2.Visible = True

                Btn_LCR_para3.Visible = True
                Tbx_LCR_para3.Visible = True

                Btn_LCR_para4.Visible = True
                Tbx_LCR_para4.Visible = True

        End Select

    End Sub

    '****************************************************
    'Method Name : InitParameter_Trans
    'Description : Initializes Parameter Button section on Form.
    '*****************************************
    Private Sub InitParameter_Trans()

        ' TRANS mode shows parameter buttons 1 and 3 and result boxes 1 to 3: result box 2 is
        ' shown without its button, and button 4 and box 4 are hidden.
        Btn_LCR_para1.Visible = True
        Tbx_LCR_para1.Visible = True

        Btn_LCR_para2.Visible = False
        Tbx_LCR_para2.Visible = True

        Btn_LCR_para3.Visible = True
        Tbx_LCR_para3.Visible = True

        Btn_LCR_para4.Visible = False
        Tbx_LCR_para4.Visible = False

    End Sub
    '****************************************************
    'Method Name : InitTrig
    'Description : Initializes Trigger Button section on Form.
    '*****************************************
    Private Sub InitTrig()
        ' Btn_LCR_trig is shown in both modes and Btn_TRANS_trig only in TRANS mode; UpdateTrig
        ' sets the shared button's caption per mode.
        Select Case mode
            Case 0 'LCR
                Btn_LCR_trig.Visible = True
                Btn_TRANS_trig.Visible = False
            Case 2 'Trans
                Btn_LCR_trig.Visible = True
                Btn_TRANS_trig.Visible = True
            Case Else
        End Select
    End Sub
    '****************************************************
    'Method Name : InitMenu
    'Description : Initializes Menu section on Form.
    '*****************************************
    Private Sub InitMenu()
        ' The Measure menu item is hidden in TRANS mode and shown in LCR mode.
        Select Case mode
            Case 0 'LCR
                MeasureToolStripMenuItem.Visible = True
            Case 2 'Trans
                MeasureToolStripMenuItem.Visible = False
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Stacks the AC and DC groups under the last visible parameter button and the trigger buttons
    ''' under the AC group, then sets the form height to end below the trigger buttons; every gap
    ''' derives from the first parameter button's top and height.
    ''' </summary>
    Private Sub InitFrame()

        Dim i As Integer
        Dim s As Integer

        ' i is the gap between blocks: one sixth of para1's top, converted to Integer with
        ' round-half-to-even. Example: top 30 gives 5, top 33 gives 5.5 which rounds to 6, top 39
        ' gives 6.5 which rounds to 6.
        i = Btn_LCR_para1.Top / 6
        ' s is the bottom margin: para1's height minus the gap. Example: height 40 and i 5 give
        ' 35, so Me.Height becomes the trigger button's bottom edge plus 35.
        s = Btn_LCR_para1.Height - i

        Select Case mode
            Case 0 'LCR

                Select Case Model

                    Case 6
                        ' Both groups get the same top so they sit side by side; for model 6 they
                        ' start under para3 because para4 is hidden.
                        Gbx_AC_set.Top = Btn_LCR_para3.Top + Btn_LCR_para3.Height + i
                        Gbx_DC_set.Top = Btn_LCR_para3.Top + Btn_LCR_para3.Height + i

                        Btn_TRANS_trig.Top = Gbx_AC_set.Top + Gbx_AC_set.Height + i
                        Btn_LCR_trig.Top = Gbx_AC_set.Top + Gbx_AC_set.Height + i

                        Me.Height = Btn_LCR_trig.Top + Btn_LCR_trig.Height + s

                    Case Else
                        Gbx_AC_set.Top = Btn_LCR_para4.Top + Btn_LCR_para4.Height + i
                        Gbx_DC_set.Top = Btn_LCR_para4.Top + Btn_LCR_para4.Height + i

                        Btn_TRANS_trig.Top = Gbx_AC_set.Top + Gbx_AC_set.Height + i
                        Btn_LCR_trig.Top = Gbx_AC_set.Top + Gbx_AC_set.Height + i

                        Me.Height = Btn_LCR_trig.Top + Btn_LCR_trig.Height + s
                End Select

            Case 2 'Trans

                Gbx_AC_set.Top = Btn_LCR_para3.Top + Btn_LCR_para3.Height + i
                Gbx_DC_set.Top = Btn_LCR_para3.Top + Btn_LCR_para3.Height + i

                ' The picture's left edge is midway between the DC group's left and the TRANS
                ' trigger's left. Example: 10 and 215 give 10 + CInt(102.5) = 112, since CInt
                ' rounds 102.5 to the even 102.
                PictBox_Model.Left = Gbx_DC_set.Left + CInt((Btn_TRANS_trig.Left - Gbx_DC_set.Left) / 2)
                ' The picture sits two gaps below para3 instead of one, so it starts lower than
                ' the group tops.
                PictBox_Model.Top = Btn_LCR_para3.Top + Btn_LCR_para3.Height + (i * 2)

                Btn_TRANS_trig.Top = Gbx_AC_set.Top + Gbx_AC_set.Height + i
                Btn_LCR_trig.Top = Gbx_AC_set.Top + Gbx_AC_set.Height + i

                Me.Height = Btn_LCR_trig.Top + Btn_LCR_trig.Height + s

            Case Else

        End Select

    End Sub

    '****************************************************
    'Method Name : UpdateBasicInfo
    'Description : Update Basic Info section on Form.
    '*****************************************
    Private Sub UpdateBasicInfo()

        ' tempVal is Single, so a scaled level is held in single precision before formatting.
        Dim tempVal As Single
        Dim tempDbl As Double

        ' Frequency display depends on Model. Example: freq 1000000 on Model 0 is divided down to
        ' 1 and formatted with F4 (four decimals) before MHz, on Model 2 with F1; models 5 and 9
        ' show it in Hz with F2. A model outside every case leaves the box text unchanged.
        Select Case Model

            Case 5, 9

                Tbx_LCR_FREQ.Text = ValueToString(freq, "F2") & "Hz"

            Case 6, 7, 8, 10

                Tbx_LCR_FREQ.Text = ValueToString(freq, "F3") & "Hz"

            Case 0

                tempDbl = freq / 1000000
                Tbx_LCR_FREQ.Text = ValueToString(tempDbl, "F4") & "MHz"

            Case 1

                tempDbl = freq / 1000000
                Tbx_LCR_FREQ.Text = ValueToString(tempDbl, "F5") & "MHz"

            Case 2, 3, 4

                tempDbl = freq / 1000000
                Tbx_LCR_FREQ.Text = ValueToString(tempDbl, "F1") & "MHz"

            Case Else

        End Select

        '3520
        Select Case Model
            ' Models 0 to 4 use their own label and unit tables and scale the voltage and current
            ' settings by 1000 before formatting; other models format the stored value with the
            ' "0.#####" pattern. Example: level 1 with level_v 0.5 formats 500 with F0. A level
            ' outside 0 to 2 changes the label but leaves the value text as it was.
            Case 0, 1, 2, 3, 4

                Lbl_LCR_LEVEL.Text = levelStr_IM758X(level)

                Select Case level

                    Case 0  'P

                        tempVal = level_p

                        Tbx_LCR_LEVEL.Text = ValueToString(tempVal, "F1") & levelunitStr_IM758X(level)

                    Case 1  'V

                        tempVal = level_v * 1000
                        Tbx_LCR_LEVEL.Text = ValueToString(tempVal, "F0") & levelunitStr_IM758X(level)

                    Case 2  'I

                        tempVal = level_i * 1000
                        Tbx_LCR_LEVEL.Text = ValueToString(tempVal, "F2") & levelunitStr_IM758X(level)

                End Select

            Case Else

                Lbl_LCR_LEVEL.Text = levelStr(level)

                Select Case level

                    Case 0  'V

                        Tbx_LCR_LEVEL.Text = ValueToString(level_v, "0.#####") & levelunitStr(level)

                    Case 1  'CV

                        Tbx_LCR_LEVEL.Text = ValueToString(level_cv, "0.#####") & levelunitStr(level)

                    Case 2  'CC

                        Tbx_LCR_LEVEL.Text = ValueToString(level_cc, "0.#####") & levelunitStr(level)

                End Select

        End Select
        'IM核種の場合 Limitの設定肯定
        Select Case Model
            Case 0, 1, 2, 3, 4

            Case Else

                ' limit 0 shows the on/off text; limit 1 shows limit_i for levels 0 and 1 and
                ' limit_v for level 2, each with the unit chosen by level. Models 0 to 4 leave the
                ' LIMIT, RANGE and LOWZ texts untouched since those rows are hidden for them.
                Select Case limit

                    Case 0
                        Tbx_LCR_LIMIT.Text = onoffStr(limit)
                    Case 1

                        Select Case level

                            Case 0
                                Tbx_LCR_LIMIT.Text = ValueToString(limit_i, "0.#####") & limitunitStr(level)
                            Case 1
                                Tbx_LCR_LIMIT.Text = ValueToString(limit_i, "0.#####") & limitunitStr(level)
                            Case 2
                                Tbx_LCR_LIMIT.Text = ValueToString(limit_v, "0.#####") & limitunitStr(level)
                        End Select

                End Select

        End Select

        'IM核種の場合 Rangeの設定肯定
        Select Case Model
            Case 0, 1, 2, 3, 4

            Case Else

                ' range_auto 0 shows the range-mode text followed by the range from GetRangeStr; 1
                ' shows the range-mode text alone.
                Select Case range_auto

                    Case 0

                        Tbx_LCR_RANGE.Text = range_autoStr(range_auto) & " " & GetRangeStr(range)

                    Case 1

                        Tbx_LCR_RANGE.Text = range_autoStr(range_auto)

                End Select

                Tbx_LCR_LOWZ.Text = onoffStr(lo0)

        End Select

        ' Fields from here are filled for every model and mode, including TRIG, which is hidden in
        ' TRANS mode.
        Tbx_LCR_TRIG.Text = trigStr(trig)

        Tbx_LCR_SPEED.Text = speedStr(speed)

        ' An averaging count of 1 is shown as OFF; any other count is shown as an integer.
        If ave_num = 1 Then
            Tbx_LCR_AVG.Text = "OFF"
        Else

            Tbx_LCR_AVG.Text = ValueToString(ave_num, "D")

        End If

        Tbx_LCR_DELAY.Text = ValueToString(trig_delay_time, "F5") & "s"

        ' trig_sync 0 shows the on/off text and 1 shows trig_sync_time in seconds with five
        ' decimals; other values leave the text as it was.
        Select Case trig_sync

            Case 0

                Tbx_LCR_SYNC.Text = onoffStr(trig_sync)

            Case 1

                Tbx_LCR_SYNC.Text = ValueToString(trig_sync_time, "F5") & "s"

        End Select

        Select Case Model
            Case 0, 1, 2, 3, 4

            Case Else '3536

                ' DC bias shows the on/off text when dc_bias is 0 and the bias level in volts when
                ' it is 1; models 0 to 4 skip it because that row is hidden for them.
                Select Case dc_bias

                    Case 0
                        Tbx_LCR_DCBIAS.Text = onoffStr(dc_bias)
                    Case 1
                        Tbx_LCR_DCBIAS.Text = ValueToString(dc_bias_level, "0.#####") & "V"

                End Select

        End Select

    End Sub
    '****************************************************
    'Method Name : UpdateDcrInfo
    'Description : Update Dcr Info section on Form.
    '*****************************************
    Private Sub UpdateDcrInfo()

        '3520以外
        If Model = 0 Or Model = 1 Or Model = 2 Or Model = 3 Or Model = 4 Then
        Else


            '3523
            Select Case Model
                ' Models 0 to 4 update nothing in this method, which also means the TRANS model
                ' picture is never set on those models. Only model 5 reads a selectable DC level;
                ' the others show a fixed label and value.
                Case 5

                    Lbl_LCR_DC_LEVEL.Text = levelStr(level_dc)

                    Select Case level_dc

                        Case 0  'V
                            Tbx_LCR_DC_LEVEL.Text = ValueToString(level_v_dc, "0.#####") & levelunitStr(level_dc)

                        Case 1  'CV
                            Tbx_LCR_DC_LEVEL.Text = ValueToString(level_cv_dc, "0.#####") & levelunitStr(level_dc)
                        Case 2  'CC
                            Tbx_LCR_DC_LEVEL.Text = ValueToString(level_cc_dc, "0.#####") & levelunitStr(level_dc)

                    End Select

                ' Model 9 shows a fixed 1V and every other model besides 5 a fixed 2V; no shared
                ' variable is read for them.
                Case 9

                    Lbl_LCR_DC_LEVEL.Text = "V"
                    Tbx_LCR_DC_LEVEL.Text = "1V"

                Case Else

                    Lbl_LCR_DC_LEVEL.Text = "V"
                    Tbx_LCR_DC_LEVEL.Text = "2V"

            End Select


            ' DC limit follows the AC limit rule with the _dc variables: levels 0 and 1 show
            ' limit_i_dc and level 2 shows limit_v_dc, with the unit chosen by level_dc.
            Select Case limit_dc

                Case 0

                    Tbx_LCR_DC_LIMIT.Text = onoffStr(limit_dc)

                Case 1
                    Select Case level_dc

                        Case 0
                            Tbx_LCR_DC_LIMIT.Text = ValueToString(limit_i_dc, "0.#####") & limitunitStr(level_dc)
                        Case 1
                            Tbx_LCR_DC_LIMIT.Text = ValueToString(limit_i_dc, "0.#####") & limitunitStr(level_dc)
                        Case 2
                            Tbx_LCR_DC_LIMIT.Text = ValueToString(limit_v_dc, "0.#####") & limitunitStr(level_dc)

                    End Select

            End Select


            ' Same rule as the AC range, using range_auto_dc and range_dc.
            Select Case range_auto_dc

                Case 0

                    Tbx_LCR_DC_RANGE.Text = range_autoStr(range_auto_dc) & " " & GetRangeStr(range_dc)

                Case 1

                    Tbx_LCR_DC_RANGE.Text = range_autoStr(range_auto_dc)

            End Select


            ' The texts from here are set on every model that passes the check above, including
            ' rows InitDcrInfo_LCR hid, so a hidden row still carries current text.
            Tbx_LCR_DC_LOWZ.Text = onoffStr(lo0_dc)

            Tbx_LCR_DC_SPEED.Text = speedStr(speed_dc)

            ' A DC averaging count of 1 shows OFF, as on the AC side.
            If ave_num_dc = 1 Then
                Tbx_LCR_DC_AVG.Text = "OFF"
            Else
                Tbx_LCR_DC_AVG.Text = ValueToString(ave_num_dc, "D")
            End If


            Tbx_LCR_DC_DELAY.Text = ValueToString(trig_delay_time_dc, "F5") & "s"

            Tbx_LCR_DC_DCADJ.Text = onoffStr(meas_offset_dc)

            Tbx_LCR_DC_DCDLY.Text = ValueToString(dc_delay_time_dc, "F5") & "s"

            Tbx_LCR_DC_ADJDLY.Text = ValueToString(adj_delay_time_dc, "F5") & "s"

            Tbx_LCR_DC_LINE.Text = LineFreqStr(line_freq_dc)

            ' TEMP text is skipped for models 5, 6 and 9, the same models whose TEMP row is
            ' hidden.
            Select Case Model
                Case 5, 6, 9
                Case Else
                    Tbx_LCR_DC_TEMP.Text = onoffStr(temp_dc)
            End Select

            'TRANSの場合、測定項目に応じたモデル図を表示する
            If mode = 2 Then

                ' The picture follows the third parameter code: 19, 20 and 21 each select one
                ' image, and any other code keeps the current image.
                Select Case para(2)
                    Case 19 'RISO
                        PictBox_Model.Image = My.Resources.Resources.N
                    Case 20  'BRK V+1
                        PictBox_Model.Image = My.Resources.Resources.M
                    Case 21  'BRK V-1
                        PictBox_Model.Image = My.Resources.Resources.L
                    Case Else
                End Select

            End If

        End If

    End Sub
    '****************************************************
    'Method Name : UpdateParameter
    'Description : Update Parameter Buttons section on Form.
    '*****************************************************
    Private Sub UpdateParameter()

        ' Each caption comes from a lookup table chosen by Model and indexed by the parameter code
        ' in para; all four codes are read for every model, even where a button is hidden.
        Select Case Model

            Case 0, 1, 2, 3, 4

                Btn_LCR_para1.Text = paralabel_IM758X(para(0))
                Btn_LCR_para2.Text = paralabel_IM758X(para(1))
                Btn_LCR_para3.Text = paralabel_IM758X(para(2))
                Btn_LCR_para4.Text = paralabel_IM758X(para(3))

            Case 9 '3536
                Btn_LCR_para1.Text = paralabel_IM3536(para(0))
                Btn_LCR_para2.Text = paralabel_IM3536(para(1))
                Btn_LCR_para3.Text = paralabel_IM3536(para(2))
                Btn_LCR_para4.Text = paralabel_IM3536(para(3))

            Case Else

                Btn_LCR_para1.Text = paralabel_All(para(0))
                Btn_LCR_para2.Text = paralabel_All(para(1))
                Btn_LCR_para3.Text = paralabel_All(para(2))
                Btn_LCR_para4.Text = paralabel_All(para(3))

        End Select

    End Sub
    '****************************************************
    'Method Name : UpdateTrig
    'Description : Update Trigger Buttons section on Form.
    '*****************************************************
    Private Sub UpdateTrig()
        ' The LCR trigger button is present in both modes; only its caption changes.
        Select Case mode
            Case 0 'LCR
                Btn_LCR_trig.Text = "TRIG"
            Case 2 'TRANS
                Btn_LCR_trig.Text = "TRIG2"
            Case Else
        End Select
    End Sub
    '****************************************************
    'Method Name : UpdateButton
    'Description : Update Exit Button section on Form.
    '*****************************************************
    Private Sub UpdateButton()
        ' The mode button closes the form; its caption is taken from resources per mode.
        Select Case mode
            Case 0 'LCR
                Btn_LCR_mode.Text = My.Resources.ExitLCR
            Case 2 'TRANS
                Btn_LCR_mode.Text = My.Resources.ExitTRANS
            Case Else
        End Select
    End Sub
    '****************************************************
    'Event handler Name : Btn_LCR_para*_Click
    'Description : Event Handler when user clicks on the parameter on Form.
    '*****************************************************

    Private Sub Btn_LCR_para1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_para1.Click
        ' All four parameter buttons open the same dialog; which button was clicked is not passed
        ' on.
        Call ChangeParameter()
    End Sub

    Private Sub Btn_LCR_para2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_para2.Click
        Call ChangeParameter()
    End Sub

    Private Sub Btn_LCR_para3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_para3.Click
        Call ChangeParameter()
    End Sub

    Private Sub Btn_LCR_para4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_para4.Click
        Call ChangeParameter()
    End Sub
    '****************************************************
    'Method Name : ChangeParameter
    'Description : Server method to change the parameter on Form.
    '*****************************************************
    Private Sub ChangeParameter()
        'LCR Parameter Setting Screen Call
        Form_LCR_Parameter.ShowDialog()
        ' Disposing the default instance after the modal dialog closes means the next access
        ' through Form_LCR_Parameter creates a new instance.
        Form_LCR_Parameter.Dispose()

        'Update Parameter Information
        UpdateParameter()

        ''M408xA Parameter
        UpdateDcrInfo()


        ' Results are cleared after the dialog because the parameter codes behind each box may now
        ' differ; the next trigger fills them again.
        Tbx_LCR_para1.Text = ""
        Tbx_LCR_para2.Text = ""
        Tbx_LCR_para3.Text = ""
        Tbx_LCR_para4.Text = ""

    End Sub
    '****************************************************
    'Event handler Name : Btn_LCR_trig_Click
    'Description : Event Handler when user clicks on the Trigger button on Form.
    '*****************************************************
    Private Sub Btn_LCR_trig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_trig.Click
        Dim tmp_cursor As Cursor


        ' Saves the cursor so it can be restored after the measurement, which runs synchronously
        ' on the UI thread.
        tmp_cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' 1 selects the LCR trigger for ExecTrg; the timer path later reuses whatever value is set
        ' here.
        trig_no = 1

        ' Controls stay disabled for the length of TrgMeas. EnabledMeas leaves the start/stop menu
        ' item alone, so it is disabled here separately and re-enabled after the measurement.
        EnabledMeas()
        StartTestMeasurementToolStripMenuItem.Enabled = False

        TrgMeas()


        EnabledIdle()
        StartTestMeasurementToolStripMenuItem.Enabled = True

        ' Focus is put back on the button, which lost it when it was disabled.
        Btn_LCR_trig.Select()

        Me.Cursor = tmp_cursor
    End Sub

    Private Sub Btn_TRANS_trig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_TRANS_trig.Click
        Dim tmp_cursor As Cursor

        tmp_cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' 0 selects the TRANS trigger; the rest of this handler mirrors Btn_LCR_trig_Click.
        trig_no = 0

        EnabledMeas()
        StartTestMeasurementToolStripMenuItem.Enabled = False

        TrgMeas()

        EnabledIdle()
        StartTestMeasurementToolStripMenuItem.Enabled = True

        Btn_TRANS_trig.Select()

        Me.Cursor = tmp_cursor
    End Sub
    '****************************************************
    'Method Name : TrgMeas
    'Description : Server method that handles event when user clicks on the Trigger button on Form.
    '*****************************************************
    Private Sub TrgMeas()

        ' Triggers one measurement and fills the four result boxes. The reply is split on commas;
        ' field 0 is passed to ConvertMeasureValue with each value, and values are read from a
        ' start field onward, one field per parameter whose code is not 0. The boxes change only
        ' when GetMeasure succeeds with a non-empty reply.
        Dim measure As String = ""
        Dim measval() As String
        ' Four entries, indexes 0 to 3, one per result box; entries the loops never reach stay
        ' Nothing, which shows as an empty box.
        Dim Value(3) As String

        Dim startcountridx As Integer
        Dim maxidx As Integer
        Dim bRes As Boolean


        Dim i As Integer
        Dim Adcr As Integer

        ' Highest parameter index the loops visit; Value only has indexes 0 to 3.
        maxidx = GetMaxParameter()

        ' trig_no comes from the last trigger button pressed, or stays 0 if none was.
        ExecTrg(trig_no)

        'Mesurementの取得
        If GetMeasure(measure) = True Then

            ' An empty reply, like a failed GetMeasure, leaves the previous results on screen.
            If measure = "" Then
            Else
                measval = Split(measure, ",")

                Select Case Model

                    Case 0, 1, 2, 3, 4 '3520

                        ' Models 0 to 4 read values from field 1. Example: para {5, 0, 7, 2} and
                        ' reply "s,a,b,c" give a for box 1, empty for box 2, b for box 3 and c for
                        ' box 4, because a code of 0 consumes no field.
                        startcountridx = 1
                        ' If the reply has no field past the start, all four boxes end up empty;
                        ' if it runs out partway, the remaining enabled parameters get empty text.
                        If measval.Length > startcountridx Then
                            For i = 0 To maxidx
                                '測定項目がoffならなし
                                If para(i) = 0 OrElse startcountridx >= measval.Length Then
                                    Value(i) = ""
                                Else
                                    ' The unit text is appended only when ConvertMeasureValue
                                    ' reports success through bRes; otherwise its returned text is
                                    ' shown as it is.
                                    Value(i) = ConvertMeasureValue(measval(0), measval(startcountridx), para(i), bRes)
                                    If bRes = True Then
                                        Value(i) += GetParaUnitStr(para(i))
                                    End If
                                    startcountridx += 1
                                End If
                            Next i
                        End If

                    Case 9 '3536

                        ' IsACDC picks where the values start. AC+DC starts at field 2 and its DCR
                        ' passes field 1 where the other cases pass field 0. A result other than
                        ' AC, DC or ACDC leaves startcountridx at 0, so the first value would be
                        ' read from field 0.
                        Adcr = IsACDC()
                        If Adcr = AC_DC.AC Then
                            startcountridx = 1 'AC only
                        ElseIf Adcr = AC_DC.ACDC Then
                            startcountridx = 2 'AC+DC
                        ElseIf Adcr = AC_DC.DC Then
                            startcountridx = 1 'DC only
                        End If

                        If measval.Length > startcountridx Then
                            For i = 0 To maxidx
                                '測定項目がoffならなし
                                If para(i) = 0 OrElse startcountridx >= measval.Length Then
                                    Value(i) = ""
                                Else
                                    Select Case para(i)
                                        Case 16 ' θr Degree  '3536
                                            ' Code 16 is read the same way as the Case Else
                                            ' branch: field 0 together with the current field.
                                            Value(i) = ConvertMeasureValue(measval(0), measval(startcountridx), para(i), bRes)
                                            If bRes = True Then
                                                Value(i) += GetParaUnitStr(para(i))
                                            End If
                                        Case 15 'DCR  '3536
                                            If Adcr = AC_DC.ACDC Then
                                                ' Under AC+DC, code 15 passes field 1 instead of
                                                ' field 0 as the first argument; startcountridx
                                                ' still advances by one afterwards.
                                                Value(i) = ConvertMeasureValue(measval(1), measval(startcountridx), para(i), bRes)
                                                If bRes = True Then
                                                    Value(i) += GetParaUnitStr(para(i))
                                                End If
                                            Else
                                                Value(i) = ConvertMeasureValue(measval(0), measval(startcountridx), para(i), bRes)
                                                If bRes = True Then
                                                    Value(i) += GetParaUnitStr(para(i))
                                                End If
                                            End If
                                        Case Else
                                            Value(i) = ConvertMeasureValue(measval(0), measval(startcountridx), para(i), bRes)
                                            If bRes = True Then
                                                Value(i) += GetParaUnitStr(para(i))
                                            End If
                                    End Select
                                    startcountridx += 1
                                End If
                            Next i
                        End If

                    Case Else

                        ' Same field layout as the branch for Model 9, written with If tests: code
                        ' 15 passes field 1 under AC+DC, and every other code passes field 0.
                        Adcr = IsACDC()
                        If Adcr = AC_DC.AC Then
                            startcountridx = 1 'AC only
                        ElseIf Adcr = AC_DC.ACDC Then
                            startcountridx = 2 'AC+DC
                        ElseIf Adcr = AC_DC.DC Then
                            startcountridx = 1 'DC only
                        End If

                        If measval.Length > startcountridx Then
                            For i = 0 To maxidx
                                '測定項目がoffならなし
                                If para(i) = 0 OrElse startcountridx >= measval.Length Then
                                    Value(i) = ""
                                Else
                                    If para(i) = 16 Then
                                        Value(i) = ConvertMeasureValue(measval(0), measval(startcountridx), para(i), bRes)
                                        If bRes = True Then
                                            Value(i) += GetParaUnitStr(para(i))
                                        End If
                                    ElseIf para(i) = 15 Then
                                        'DCR
                                        If Adcr = AC_DC.ACDC Then
                                            Value(i) = ConvertMeasureValue(measval(1), measval(startcountridx), para(i), bRes)
                                            If bRes = True Then
                                                Value(i) += GetParaUnitStr(para(i))
                                            End If
                                        Else
                                            Value(i) = ConvertMeasureValue(measval(0), measval(startcountridx), para(i), bRes)
                                            If bRes = True Then
                                                Value(i) += GetParaUnitStr(para(i))
                                            End If
                                        End If
                                    Else

                                        Value(i) = ConvertMeasureValue(measval(0), measval(startcountridx), para(i), bRes)
                                        If bRes = True Then
                                            Value(i) += GetParaUnitStr(para(i))
                                        End If
                                    End If
                                    startcountridx += 1
                                End If
                            Next i
                        End If


                End Select

                ' All four boxes are written even when fewer parameters were visited, so unvisited
                ' boxes are emptied.
                Tbx_LCR_para1.Text = Value(0)
                Tbx_LCR_para2.Text = Value(1)
                Tbx_LCR_para3.Text = Value(2)
                Tbx_LCR_para4.Text = Value(3)

            End If

        End If

    End Sub
    '****************************************************
    'Event handler Name : Btn_LCR_mode_Click
    'Description : Event Handler when user clicks on the Exit button on Form.
    '*****************************************************
    Private Sub Btn_LCR_mode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_mode.Click
        ' Closing raises Form_LCR_FormClosed, which restores the saved measurement setting.
        Me.Close()
    End Sub
    '****************************************************
    'Event handler Name : Btn_LCR_set_Click
    'Description : Event Handler when user clicks on the Setting button on Form.
    '*****************************************************
    Private Sub Btn_LCR_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_LCR_set.Click
        'LCR Setting Screen Call
        Form_LCR_Set.ShowDialog()
        ' After the settings dialog only the basic and DC texts are refreshed; parameter captions
        ' and result boxes stay as they were.
        Form_LCR_Set.Dispose()
        'UpdateBasicInfo
        UpdateBasicInfo()

        'M408xA Parameter
        UpdateDcrInfo()

    End Sub
    '****************************************************
    'Event handler Name : ExitLCRToolStripMenuItem_Click
    'Description : Event Handler when user clicks on the Exit LCR menu item.
    '*****************************************************
    Private Sub ExitLCRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitLCRToolStripMenuItem.Click
        'This just closes the form.
        Me.Close()
    End Sub
    '****************************************************
    'Event handler Name : SweepMeasurementToolStripMenuItem_Click
    'Description : Event Handler when user clicks on the Sweep measurement menu item.
    '*****************************************************
    Private Sub SweepMeasurementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SweepMeasurementToolStripMenuItem.Click

        Dim b As Boolean

        Select Case Model
            Case 0, 1, 2, 3, 4

                ' b is True only when all four parameter codes are 0; each Model branch applies
                ' the same test.
                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

            Case 9

                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

            Case Else

                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

        End Select

        ' With every parameter off a warning is shown and the sweep form is not opened.
        If b = True Then
            MessageBox.Show(My.Resources.Allparaoff, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' This form is hidden while the modal sweep form runs and shown again afterwards, then
            ' the setting texts are refreshed from the shared values.
            Me.Visible = False

            Form_LCR_Sweep.ShowDialog()
            Form_LCR_Sweep.Dispose()

            Me.Visible = True

            UpdateBasicInfo()
            UpdateDcrInfo()

        End If
    End Sub
    '****************************************************
    'Event handler Name : IntervalMeasurementToolStripMenuItem_Click
    'Description : Event Handler when user clicks on the Interval Measurement menu item.
    '*****************************************************
    Private Sub IntervalMeasurementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntervalMeasurementToolStripMenuItem.Click

        Dim b As Boolean

        Select Case Model
            Case 0, 1, 2, 3, 4

                ' Same all-off check as the sweep handler; the interval form opens only if at
                ' least one parameter code is non-zero.
                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

            Case 9

                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

            Case Else

                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

        End Select

        If b = True Then
            MessageBox.Show(My.Resources.Allparaoff, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.Visible = False

            Form_LCR_Interval.ShowDialog()
            Form_LCR_Interval.Dispose()

            Me.Visible = True

            UpdateBasicInfo()
            UpdateDcrInfo()

        End If
    End Sub
    '****************************************************
    'Event handler Name : AcquirePressingEnterToolStripMenuItem_Click
    'Description : Event Handler when user clicks on the Acquire Pressing Enter Key menu item.
    '*****************************************************
    Private Sub AcquirePressingEnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcquirePressingEnterToolStripMenuItem.Click
        Dim b As Boolean

        Select Case Model
            Case 0, 1, 2, 3, 4

                ' Same all-off check and hide, show, refresh sequence as the sweep handler, here
                ' for the Enter-key form.
                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

            Case 9

                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

            Case Else

                b = (para(0) = 0 And para(1) = 0 And para(2) = 0 And para(3) = 0)

        End Select

        If b = True Then
            MessageBox.Show(My.Resources.Allparaoff, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.Visible = False

            Form_LCR_ReturnKey.ShowDialog()
            Form_LCR_ReturnKey.Dispose()

            Me.Visible = True

            UpdateBasicInfo()
            UpdateDcrInfo()

        End If
    End Sub
    '****************************************************
    'Event handler Name : StartTestMeasurementToolStripMenuItem_Click
    'Description : Event Handler when user clicks on the Start Test Measurement menu item.
    '*****************************************************
    Private Sub StartTestMeasurementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTestMeasurementToolStripMenuItem.Click
        ' One menu item toggles continuous measurement, with flag_measbutton recording whether the
        ' timer runs. Stopping halts the timer before re-enabling controls, and starting disables
        ' controls before the first tick. Unlike the trigger buttons, this item stays enabled so
        ' the run can be stopped.
        If (flag_measbutton = True) Then
            Tmr_meas.Stop()
            flag_measbutton = False
            StartTestMeasurementToolStripMenuItem.Text = My.Resources.StartMeas
            EnabledIdle()
        Else
            StartTestMeasurementToolStripMenuItem.Text = My.Resources.StopMeas
            flag_measbutton = True
            EnabledMeas()
            Tmr_meas.Start()
        End If
    End Sub
    '****************************************************
    'Event handler Name : SendArbitraryCommandToolStripMenuItem_Click
    'Description : Event Handler when user clicks on the Send Arbitrary Command menu item.
    '*****************************************************
    Private Sub SendArbitraryCommandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendArbitraryCommandToolStripMenuItem.Click

        ' The command form runs modally while this form is hidden; afterwards the setting texts
        ' are refreshed from the shared values.
        Me.Visible = False

        Form_Comm.ShowDialog()
        Form_Comm.Dispose()

        Me.Visible = True

        UpdateBasicInfo()
        UpdateDcrInfo()

        'コマンド送信で不具合が生じた時に受信結果に不正な結果が返る可能性があるから
        '受信結果を捨てておく。
        Variable.Communication.DiscardReceive()

    End Sub
    '****************************************************
    'Event handler Name : Tmr_meas_Tick
    'Description : Event Handler when the measurement Timer ticks.
    '*****************************************************
    Private Sub Tmr_meas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_meas.Tick
        ' Variable.flag_measure is a shared busy flag: a tick that finds it True does nothing, so
        ' a measurement never starts while the flag is held elsewhere. It is set before TrgMeas
        ' and cleared after.
        If (Variable.flag_measure = False) Then
            Variable.flag_measure = True
            TrgMeas()
            Variable.flag_measure = False
        End If
    End Sub
    '****************************************************
    'Method Name : EnabledIdle
    'Description : Enable/Disbaled the control of each Button section on Form.
    '*****************************************
    Private Sub EnabledIdle()
        ' Re-enables exactly the controls EnabledMeas disables; the two lists are kept in step.
        Btn_LCR_para1.Enabled = True
        Btn_LCR_para2.Enabled = True
        Btn_LCR_para3.Enabled = True
        Btn_LCR_para4.Enabled = True
        Btn_LCR_mode.Enabled = True
        Btn_LCR_set.Enabled = True
        Btn_LCR_trig.Enabled = True
        Btn_TRANS_trig.Enabled = True

        'Sub menu Measure
        SweepMeasurementToolStripMenuItem.Enabled = True
        IntervalMeasurementToolStripMenuItem.Enabled = True
        AcquirePressingEnterToolStripMenuItem.Enabled = True

        'Sub menu File
        ExitLCRToolStripMenuItem.Enabled = True
        'Sub menu Command
        SendArbitraryCommandToolStripMenuItem.Enabled = True

    End Sub
    '****************************************************
    'Method Name : EnabledMeas
    'Description : Enable/Disbaled the control of each Button section on Form.
    '*****************************************
    Private Sub EnabledMeas()

        ' Disables the parameter, mode, setting and trigger buttons and the Measure, File and
        ' Command menu items; the start/stop item is left to its callers.
        Btn_LCR_para1.Enabled = False
        Btn_LCR_para2.Enabled = False
        Btn_LCR_para3.Enabled = False
        Btn_LCR_para4.Enabled = False
        Btn_LCR_mode.Enabled = False
        Btn_LCR_set.Enabled = False
        Btn_LCR_trig.Enabled = False
        Btn_TRANS_trig.Enabled = False

        'Sub menu Measure
        SweepMeasurementToolStripMenuItem.Enabled = False
        IntervalMeasurementToolStripMenuItem.Enabled = False
        AcquirePressingEnterToolStripMenuItem.Enabled = False

        'Sub menu File
        ExitLCRToolStripMenuItem.Enabled = False
        'Sub menu Command
        SendArbitraryCommandToolStripMenuItem.Enabled = False

    End Sub

    Private Sub Form_LCR_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed


        ' Writes back the measurement setting saved during Init_LCR, replacing the fixed value set
        ' there; skipped when none was read.
        If (saveMeasureValid <> "") Then
            SetMeasVal(saveMeasureValid)
        End If


    End Sub

End Class
