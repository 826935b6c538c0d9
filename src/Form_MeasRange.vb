''' <summary>
''' Works out the impedance span of a measurement range, and the series inductance and capacitance
''' spans derived from it, for the chosen model, range, frequency, oscillator level and DC bias
''' setting. Load fills the model list and calls UpdateSetting, which sets the frequency label,
''' default texts, range list and enabled states; the two combo handlers call it again only once the
''' form can take focus. On Calc, CheckSetting validates the text boxes and GetSetting copies them
''' into the g_ fields. GetMaxMinLev then checks the level against the wide table and then the
''' normal table, and GetMaxMinZ reads the Z limits that ConvToPara turns into Ls and Cs. Every
''' lookup indexes the private tables by combo indices, so table row and column counts must cover
''' the range and frequency index sets.
''' </summary>
Public Class Form_MeasRange

#Region "定数"
    ''' <summary>
    ''' Default frequency text in Hz for models 5 and up, which UpdateSetting writes with two or
    ''' three decimals.
    ''' </summary>
    Const INIT_FREQ As Double = 1000
    ''' <summary>
    ''' Default for models 0 to 4, whose box is in MHz; CheckSetting and GetSetting multiply the
    ''' text by 1,000,000, so 1 becomes 1,000,000 Hz.
    ''' </summary>
    Const INIT_FREQ_IM758X As Double = 1
    ''' <summary>
    ''' Starting level text, written with F3 as "1.000", and also the level GetSetting uses for
    ''' model 9 when DC bias is selected.
    ''' </summary>
    Const INIT_LEV As Double = 1.0
    ''' <summary>
    ''' Column index of the lower limit in the last dimension of every range table; _MAX picks the
    ''' upper limit.
    ''' </summary>
    Const _MIN As Integer = 0
    Const _MAX As Integer = 1
#End Region

#Region "メジャーメントレンジ表"

#Region "LEVEL表"
    ''' <summary>
    ''' Level limits in volts, indexed as (range, frequency index, _MIN/_MAX) and used by
    ''' GetMaxMinLev for model 5: 12 ranges by 7 frequency indices. A pair of -1 marks a range and
    ''' frequency index that cannot be used, and GetMaxMinLev reports it as an error.
    ''' </summary>
    Private TblLev_IM3570(,,) As Double = {{{0.1, 2.5}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.101, 5}, {0.501, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 5}, {0.101, 1}}, _
                                           {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 5}, {0.101, 5}, {0.501, 1}}, _
                                           {{0.1, 2.5}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}}, _
                                           {{1.0, 2.5}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}}}

    ''' <summary>
    ''' Normal-mode level limits for every model outside 0 to 5 and 9: 10 ranges by 6 frequency
    ''' indices, with the same layout and -1 convention.
    ''' </summary>
    Private TblLev_IM3523s(,,) As Double = {{{0.1, 2.5}, {0.501, 5}, {0.501, 5}, {0.501, 5}, {0.501, 5}, {0.501, 5}}, _
                                            {{0.1, 2.5}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.101, 5}}, _
                                            {{0.1, 2.5}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.05, 5}}, _
                                            {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}}, _
                                            {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}}, _
                                            {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}}, _
                                            {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 5}, {0.101, 5}}, _
                                            {{0.1, 2.5}, {0.05, 5}, {0.05, 5}, {0.101, 5}, {0.501, 5}, {0.501, 5}}, _
                                            {{0.1, 2.5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {0.501, 5}, {-1, -1}}, _
                                            {{0.1, 2.5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}}}

    ''' <summary>
    ''' Wide-mode counterpart, with limits only in rows 4 to 8; every other row is all -1, so for
    ''' those ranges the wide probe never succeeds and the normal table decides.
    ''' </summary>
    Private TblLev_IM3523s_Wide(,,) As Double = {{{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                 {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                 {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                 {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                 {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.005, 5}}, _
                                                 {{0.1, 2.5}, {0.005, 5}, {0.005, 5}, {0.005, 5}, {0.05, 5}, {0.101, 5}}, _
                                                 {{0.1, 2.5}, {0.05, 5}, {0.05, 5}, {0.101, 5}, {0.501, 5}, {0.501, 5}}, _
                                                 {{0.1, 2.5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {0.501, 5}, {-1, -1}}, _
                                                 {{0.1, 2.5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}}, _
                                                 {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}}

    ''' <summary>
    ''' Level limits for model 9: 10 ranges by 8 frequency indices. Column 0 is {1, 1} in every row,
    ''' so at that frequency index only a level of exactly 1 passes the normal check.
    ''' </summary>
    Private TblLev_IM3536(,,) As Double = {{{1, 1}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}}, _
                                           {{1, 1}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.101, 5}, {0.501, 1}, {0.501, 1}}, _
                                           {{1, 1}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.101, 1}, {0.101, 1}}, _
                                           {{1, 1}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.05, 1}, {0.101, 1}}, _
                                           {{1, 1}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.05, 1}, {0.101, 1}}, _
                                           {{1, 1}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.05, 5}, {0.05, 1}, {0.101, 1}}, _
                                           {{1, 1}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.05, 5}, {0.101, 1}, {-1, -1}}, _
                                           {{1, 1}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}}, _
                                           {{1, 1}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                           {{1, 1}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}}

    ''' <summary>
    ''' Wide level limits for model 9, again filled only for ranges 4 to 8.
    ''' </summary>
    Private TblLev_IM3536_Wide(,,) As Double = {{{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                {{1, 1}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.05, 5}, {0.05, 1}, {0.101, 1}}, _
                                                {{1, 1}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.01, 5}, {0.05, 5}, {0.101, 1}, {-1, -1}}, _
                                                {{1, 1}, {0.05, 5}, {0.05, 5}, {0.05, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}}, _
                                                {{1, 1}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {0.501, 5}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                {{1, 1}, {0.101, 5}, {0.101, 5}, {0.101, 5}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}, _
                                                {{-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}, {-1, -1}}}

#End Region

#Region "Z表"
    ''' <summary>
    ''' Impedance limits as (range, _MIN/_MAX) for model 5, read by GetMaxMinZ; the row is the range
    ''' combo index.
    ''' </summary>
    Private TblZ_IM3570(,) As Double = {{0.001, 0.1}, _
                                        {0.08, 1}, _
                                        {0.8, 10}, _
                                        {8, 300}, _
                                        {240, 10000}, _
                                        {800, 30000}, _
                                        {2400, 100000}, _
                                        {8000, 300000}, _
                                        {24000, 1000000}, _
                                        {80000, 10000000}, _
                                        {800000, 100000000}, _
                                        {8000000, 200000000}}
    ''' <summary>
    ''' Normal-mode impedance limits for the default model group, one row per range.
    ''' </summary>
    Private TblZ_IM3523s(,) As Double = {{0.01, 0.1}, _
                                         {0.08, 1}, _
                                         {0.8, 10}, _
                                         {8, 100}, _
                                         {80, INIT_FREQ}, _
                                         {800, 10000}, _
                                         {8000, 100000}, _
                                         {80000, 1000000}, _
                                         {800000, 10000000}, _
                                         {8000000, 200000000}}
    ''' <summary>
    ''' Wide-mode impedance limits. Rows 4 to 8 reach ten times higher than the matching normal
    ''' rows, e.g. row 4 is 80 to 10000 against 80 to 1000. The -1 rows match all -1 rows of the
    ''' wide level table, so wideMR is never set for those ranges.
    ''' </summary>
    Private TblZ_IM3523s_Wide(,) As Double = {{-1, -1}, _
                                              {-1, -1}, _
                                              {-1, -1}, _
                                              {-1, -1}, _
                                              {80, 10000}, _
                                              {800, 100000}, _
                                              {8000, 1000000}, _
                                              {80000, 10000000}, _
                                              {800000, 100000000}, _
                                              {-1, -1}}
    ''' <summary>
    ''' Normal impedance limits for model 9; these equal the default table except for the lower
    ''' limit of row 0.
    ''' </summary>
    Private TblZ_IM3536(,) As Double = {{0.001, 0.1}, _
                                        {0.08, 1}, _
                                        {0.8, 10}, _
                                        {8, 100}, _
                                        {80, INIT_FREQ}, _
                                        {800, 10000}, _
                                        {8000, 100000}, _
                                        {80000, 1000000}, _
                                        {800000, 10000000}, _
                                        {8000000, 200000000}}
    ''' <summary>
    ''' Wide impedance limits for model 9, with the same values as the default wide table.
    ''' </summary>
    Private TblZ_IM3536_Wide(,) As Double = {{-1, -1}, _
                                             {-1, -1}, _
                                             {-1, -1}, _
                                             {-1, -1}, _
                                             {80, 10000}, _
                                             {800, 100000}, _
                                             {8000, 1000000}, _
                                             {80000, 10000000}, _
                                             {800000, 100000000}, _
                                             {-1, -1}}
#End Region

#End Region

#Region "設定パラメータ(全体)"
    ''' <summary>
    ''' Model combo index captured by GetSetting; it chooses which tables every lookup reads.
    ''' </summary>
    Dim g_Model As Integer
    ''' <summary>
    ''' Range combo index for models 5 and up, and -1 for models 0 to 4, where GetMaxMinZ does not
    ''' index by range.
    ''' </summary>
    Dim g_Range As Integer
    ''' <summary>
    ''' Frequency in Hz, or 0 when DC bias is selected, which makes Btn_Calc skip the ConvToPara
    ''' conversions.
    ''' </summary>
    Dim g_Freq As Double

    ''' <summary>
    ''' Column index from GetFreqIndex into the level tables; only refreshed for models 5 and up.
    ''' </summary>
    Dim g_FreqIndex As Integer

    ''' <summary>
    ''' Level compared against the level-table limits in Btn_Calc.
    ''' </summary>
    Dim g_Lev As Double
#End Region

#Region "メジャーメントレンジの最大/最小値"
    ''' <summary>
    ''' Filled by GetMaxMinZ; the inductance and capacitance pairs below are filled by ConvToPara
    ''' from these two values.
    ''' </summary>
    Dim g_Zmax As Double
    Dim g_Zmin As Double
    Dim g_LSmax As Double
    Dim g_LSmin As Double
    Dim g_LPmax As Double
    Dim g_LPmin As Double
    Dim g_CSmax As Double
    Dim g_CSmin As Double
    Dim g_CPmax As Double
    Dim g_CPmin As Double
#End Region

    ''' <summary>
    ''' Picks the icon by IsModel35XX, hides the range, level and DC controls, and moves the
    ''' frequency label and box into the freed range row.
    ''' </summary>
    Private Sub Form_MeasRange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'インピーダンスアナライザの形状にあわせてアイコンの切替え
        If (IsModel35XX() = True) Then
            Me.Icon = My.Resources.LCR
        Else
            Me.Icon = My.Resources.ANA
        End If

        '余分な項目を非表示
        Label2.Visible = False      'レンジ
        ' The hidden controls keep working: UpdateSetting still sets their indices and text, and
        ' GetSetting reads them, so their defaults drive the calculation.
        Cbx_Range.Visible = False   'レンジ
        Label9.Visible = False      'OSC LEV
        Tbx_Level.Visible = False   'OSC LEV
        Lbl_DC.Visible = False      'DCBIAS
        Cbx_Dc.Visible = False      'DCBIAS

        'ラベルの位置変更
        Label4.Location = Label2.Location
        'テキストボックスの位置変更
        Tbx_Freq.Location = Cbx_Range.Location

        ' InitSetting must run before UpdateSetting, which switches on Cbx_Model.SelectedIndex.
        ' The index change made there fires the model handler, which does nothing while the form
        ' cannot focus, so the explicit UpdateSetting(True) below does the first refresh.
        InitSetting()
        InitLabel()               '全てクリア

        UpdateSetting(True)       '画面の初期更新

    End Sub

    Private Sub InitSetting()

        ' Fixed list of model names; their positions are the indices that every Select Case on
        ' Cbx_Model.SelectedIndex tests.
        Dim fixedmodel() As String = {"IM7580A", "IM7581", "IM7583", "IM7585", "IM7587"}

        ' This enum value is used directly as the combo index below, so it must be a valid
        ' position in fixedmodel.
        Variable.Model = _MODEL.IM7587

        'Modelコンボボックスの設定
        Cbx_Model.Items.Clear()                      'Modelコンボボックスをクリア
        Cbx_Model.Items.AddRange(fixedmodel)
        Cbx_Model.SelectedIndex = Variable.Model

        'DCバイアス
        Cbx_Dc.SelectedIndex = 0

        'Levelの設定
        Tbx_Level.Text = ValueToString(INIT_LEV, "F3")

    End Sub

    ''' <summary>
    ''' Emptied before each calculation, so a run that stops early leaves blank boxes instead of the
    ''' previous results.
    ''' </summary>
    Private Sub InitLabel()
        'ラベルの初期化
        Tbx_Z1.Text = ""
        Tbx_Ls1.Text = ""
        Tbx_Cs1.Text = ""
    End Sub

#Region "ターゲットの変更に合わせた全体設定"
    ''' <summary>
    ''' all=True rebuilds the frequency label, default frequency text and range list from the model;
    ''' all=False, used for a DC toggle, only re-evaluates enabled states and keeps the user's text
    ''' and range.
    ''' </summary>
    Private Sub UpdateSetting(ByVal all As Boolean)
        Dim index As Integer

        '全体設定の場合
        If (all = True) Then

            'モデル毎に周波数-DCBiASの表記通りの設定
            index = Cbx_Model.SelectedIndex

            ' Models 5 to 10 show INIT_FREQ in Hz; models 0 to 4 show the MHz default with
            ' different decimals, e.g. F5 on model 1 gives "1.00000".
            Select Case index
                Case 5, 9
                    Label4.Text = "FREQ (Hz)"
                    Cbx_Dc.Enabled = True
                    Tbx_Freq.Text = ValueToString(INIT_FREQ, "F2")

                Case 6, 7, 8, 10
                    Label4.Text = "FREQ (Hz)"
                    Cbx_Dc.Enabled = True
                    Tbx_Freq.Text = ValueToString(INIT_FREQ, "F3")

                Case 0
                    Label4.Text = "FREQ (MHz)"
                    Tbx_Freq.Enabled = True
                    Cbx_Dc.Enabled = False
                    Tbx_Freq.Text = ValueToString(INIT_FREQ_IM758X, "F4")

                Case 1
                    Label4.Text = "FREQ (MHz)"
                    Tbx_Freq.Enabled = True
                    Cbx_Dc.Enabled = False
                    Tbx_Freq.Text = ValueToString(INIT_FREQ_IM758X, "F5")

                Case 2, 3, 4
                    Label4.Text = "FREQ (MHz)"
                    Tbx_Freq.Enabled = True
                    Cbx_Dc.Enabled = False
                    Tbx_Freq.Text = ValueToString(INIT_FREQ_IM758X, "F1")

            End Select

            'モデル毎にレンジ数を更新する
            index = Cbx_Model.SelectedIndex
            ' GetAllRangeStr2 builds the range list: 5 entries are requested for model 5 and
            ' models 0 to 4, and 6 for the rest. Models 0 to 4 lock the list at index 0, and
            ' GetSetting ignores it for them anyway; the others start at index 4.
            Select Case index
                Case 5
                    Cbx_Range.Items.Clear()
                    Cbx_Range.Items.AddRange(GetAllRangeStr2(5))
                    Cbx_Range.SelectedIndex = 4
                    Cbx_Range.Enabled = True

                Case 0 To 4
                    Cbx_Range.Items.Clear()
                    Cbx_Range.Items.AddRange(GetAllRangeStr2(5))
                    Cbx_Range.SelectedIndex = 0
                    Cbx_Range.Enabled = False

                Case Else
                    Cbx_Range.Items.Clear()
                    Cbx_Range.Items.AddRange(GetAllRangeStr2(6))
                    Cbx_Range.SelectedIndex = 4
                    Cbx_Range.Enabled = True
            End Select
        End If

        'DCバイアスによる周波数設定の可否
        Select Case (Cbx_Model.SelectedIndex)
            ' For models 5 and up, DC index 1 locks the frequency box, because GetSetting then
            ' uses 0 Hz whatever the text says. Models 0 to 4 keep the state set above.
            Case 0 To 4
            Case Else
                If (Cbx_Dc.SelectedIndex = 1) Then
                    Tbx_Freq.Enabled = False   '周波数入力不可能
                Else
                    Tbx_Freq.Enabled = True    '周波数入力可能
                End If
        End Select

        'OSCレベルの設定可否
        Select Case (Cbx_Model.SelectedIndex)
            ' The level box is always off for models 0 to 4 and on for model 5 even under DC bias,
            ' since GetSetting reads model 5's typed level in both cases. Other models lock it
            ' under DC because GetSetting substitutes a fixed level.
            Case 0 To 4
                Tbx_Level.Enabled = False
            Case 5
                Tbx_Level.Enabled = True
            Case Else
                If (Cbx_Dc.SelectedIndex = 1) Then
                    Tbx_Level.Enabled = False
                Else
                    Tbx_Level.Enabled = True
                End If
        End Select

    End Sub
#End Region

#Region "Modelコンボボックスのインデックスが変わったときの処理"
    '************************************************************************
    '   機能        : Modelコンボボックスのインデックスが変わったときの処理
    '   返値        : なし
    '************************************************************************
    Private Sub Cbx_Model_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_Model.SelectedIndexChanged

        ' CanFocus stays False until the form is shown, so index changes made by InitSetting
        ' during Load do not trigger an early refresh.
        If (True = Me.CanFocus) Then      'If you do not do this, program executed this sub. at form load.

            'モデルの設定
            Variable.Model = Cbx_Model.SelectedIndex

            'パラメータ更新
            UpdateSetting(True)

        End If

    End Sub
#End Region

    Private Sub Cbx_Dc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_Dc.SelectedIndexChanged

        ' Same load-time guard; passing False keeps the typed frequency and the range choice when
        ' bias is toggled.
        If (True = Me.CanFocus) Then      'If you do not do this, program executed this sub. at form load.
            'パラメータ更新
            UpdateSetting(False)
        End If

    End Sub

    ''' <summary>
    ''' The button stays disabled while the calculation runs; every early exit jumps to ENDPROC, so
    ''' it is always re-enabled.
    ''' </summary>
    Private Sub Btn_Calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Calc.Click
        Dim min As Double
        Dim max As Double
        Dim wideMR As Boolean = False

        Dim theta As Double


        'ボタンを無効にする
        Btn_Calc.Enabled = False

        InitLabel()

        ' CheckSetting shows its own messages, so a False result here just skips to re-enabling
        ' the button.
        If (CheckSetting() = True) Then

            GetSetting()

            'レベルがレンジ内に存在するかのチェック
            Select Case (g_Model)
                ' Models 0 to 4 have no level tables and go straight to the Z lookup.
                Case 0 To 4
                Case Else

                    'ワイドレンジ設定の適応チェック
                    If (g_Model <> 5) Then     'レベルの設定がない機種はこの処理は行わない。
                        GetMaxMinLev(g_Model, g_Range, g_FreqIndex, True, min, max)
                        If (min <= g_Lev) And (g_Lev <= max) Then
                            wideMR = True
                        End If
                    End If

                    '通常モードでのチェック
                    If (wideMR = False) Then
                        ' A False result means the cell is -1; GetMaxMinLev has already shown the
                        ' message, so the pass ends without a second one.
                        If (GetMaxMinLev(g_Model, g_Range, g_FreqIndex, False, min, max) = True) Then
                            If (g_Lev < min) Or (max < g_Lev) Then
                                ' The message lists the allowed limits so the user can correct the
                                ' level.
                                MessageBox.Show(My.Resources.ErrMRLev & vbNewLine & _
                                                "LEVEL[V]:" & ValueToString(min, "0.#####") & My.Resources.RangeSymbol & ValueToString(max, "0.#####"), _
                                                My.Resources.AppName, _
                                                MessageBoxButtons.OK, _
                                                MessageBoxIcon.Exclamation)

                                GoTo ENDPROC    'イベントから抜ける
                            End If
                        Else
                            GoTo ENDPROC       'イベントから抜ける
                        End If
                    End If
            End Select

            'MRの計算

            'インピーダンスはfreq=0でも正しく計算されるため、最小値と最大値を
            'そのままラベルに設定する。
            If (GetMaxMinZ(g_Model, g_Range, wideMR, g_Zmin, g_Zmax) = True) Then

                '容量や等価並列抵抗等の他の表記は、
                'fre=0のとき0/0となり値が返ってこない。そのため、ラベル一覧では
                'NaNと表示されるため、その処理を行わない。

                If (g_Freq = 0) Then
                    'DCバイアス入力時の処理
                    GoTo LBL_MAX_MIN
                End If

                'LS
                If (ConvToPara(g_Zmin, PHASE_L, g_LSmin, theta, 3, g_Freq) = False) Then
                    ' Code 3 with PHASE_L produces Ls. A False result ends the pass with the boxes
                    ' already cleared, so partial results never appear.
                    GoTo ENDPROC
                End If
                If (ConvToPara(g_Zmax, PHASE_L, g_LSmax, theta, 3, g_Freq) = False) Then
                    GoTo ENDPROC
                End If

                'LP
                If (ConvToPara(g_Zmin, PHASE_L, g_LPmin, theta, 4, g_Freq) = False) Then
                    ' Codes 4, 1 and 2 give the parallel inductance, series capacitance and
                    ' parallel capacitance in the same way; theta is overwritten on each call and
                    ' never read.
                    GoTo ENDPROC
                End If
                If (ConvToPara(g_Zmax, PHASE_L, g_LPmax, theta, 4, g_Freq) = False) Then
                    GoTo ENDPROC
                End If

                'CS
                If (ConvToPara(g_Zmin, PHASE_C, g_CSmin, theta, 1, g_Freq) = False) Then
                    GoTo ENDPROC
                End If
                If (ConvToPara(g_Zmax, PHASE_C, g_CSmax, theta, 1, g_Freq) = False) Then
                    GoTo ENDPROC
                End If

                'CP
                If (ConvToPara(g_Zmin, PHASE_C, g_CPmin, theta, 2, g_Freq) = False) Then
                    GoTo ENDPROC
                End If
                If (ConvToPara(g_Zmax, PHASE_C, g_CPmax, theta, 2, g_Freq) = False) Then
                    GoTo ENDPROC
                End If

' Reached by fall-through or by the DC-bias jump, so the Z line is written in both cases.
LBL_MAX_MIN:
                'Zのセット
                Tbx_Z1.Text = ValueToString(g_Zmin, "0.00000E+00") & " " & My.Resources.RangeSymbol & " " & ValueToString(g_Zmax, "0.00000E+00")

                'COMP
                If (g_Freq <> 0) Then
                    ' Only written when frequency is nonzero; otherwise the class-level g_LS and
                    ' g_CS fields still hold values from an earlier run.
                    Tbx_Ls1.Text = ValueToString(g_LSmin, "0.00000E+00") & " " & My.Resources.RangeSymbol & " " & ValueToString(g_LSmax, "0.00000E+00")
                    ' Unlike the Z and Ls lines, the value computed from g_Zmax is shown on the
                    ' left.
                    Tbx_Cs1.Text = ValueToString(g_CSmax, "0.00000E+00") & " " & My.Resources.RangeSymbol & " " & ValueToString(g_CSmin, "0.00000E+00")
                End If
            End If
        End If

' Every GoTo lands here, so the button is re-enabled on all paths.
ENDPROC:

        'ボタンを有効にする
        Btn_Calc.Enabled = True

    End Sub

#Region "設定項目をチェックする(周波数/Level)"
    ''' <summary>
    ''' Both checks run even after the first fails, so the user can get two messages; False is
    ''' returned if either check fails.
    ''' </summary>
    Private Function CheckSetting() As Boolean
        Dim ret As Boolean = True
        Dim isCharError As Boolean  '数字以外の文字が入っているとき = True
        Dim freq As Double          '周波数

        '======================================================================================
        '周波数
        '======================================================================================
        freq = StringToDouble(Tbx_Freq.Text, isCharError)
        'モデルタイプによる単位の変換
        Select Case Cbx_Model.SelectedIndex
            Case 0 To 4
                ' The model 0 to 4 box is in MHz: "2.5" becomes 2,500,000 Hz before CheckFreq sees
                ' it.
                freq = freq * 1000000.0
        End Select
        If (CheckFreq(freq, Cbx_Model.SelectedIndex) = False) Then
            MessageBox.Show(My.Resources.ErrFreq, _
                            My.Resources.AppName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            ret = False
        End If

        '======================================================================================
        'OSC Level
        '======================================================================================
        Select Case Cbx_Model.SelectedIndex
            Case 0 To 4    'Levelのチェックは行わない。
            Case Else
                ' Checks the typed text even when GetSetting will later substitute a fixed level
                ' because DC bias is on.
                If (CheckLev(StringToDouble(Tbx_Level.Text, isCharError)) = False) Then
                    MessageBox.Show(My.Resources.ErrV, _
                                    My.Resources.AppName, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                    ret = False
                End If
        End Select
        Return ret
    End Function

#Region "レベルのチェック"
    '************************************************************************
    '   機能        : レベルのチェック
    '   返値        : True          : 正常
    '                 False         : 異常
    '************************************************************************
    Private Function CheckLev(ByVal lev As Double) As Boolean
        ' Limits depend on model and DC: model 5 allows 0.1 to 2.5 under DC and 0.005 to 5
        ' otherwise, model 9 allows 0.01 to 5, and the rest allow 0.005 to 5. E.g. 0.008 passes
        ' for model 6 but fails for model 9.
        Select Case Cbx_Model.SelectedIndex
            Case 5
                If (Cbx_Dc.SelectedIndex = 1) Then
                    If (lev < 0.1) Or (2.5 < lev) Then
                        Return False
                    End If
                Else
                    If (lev < 0.005) Or (5.0 < lev) Then
                        Return False
                    End If
                End If
            Case 9
                If (lev < 0.01) Or (5.0 < lev) Then
                    Return False
                End If
            Case 0 To 4
                Return True

            Case Else
                If (lev < 0.005) Or (5.0 < lev) Then
                    Return False
                End If
        End Select

        Return True

    End Function
#End Region

#End Region

#Region "設定パラメータの取得"
    Private Sub GetSetting()

        ' Fills the g_ fields in one pass from the controls; Btn_Calc calls it only after
        ' CheckSetting succeeded.
        g_Model = Cbx_Model.SelectedIndex
        Dim isCharError As Boolean

        Select Case g_Model
            Case 0 To 4
                'Not Supported
                g_Range = -1
            Case Else
                g_Range = Cbx_Range.SelectedIndex
        End Select

        Select Case g_Model
            Case 0 To 4
                g_Freq = StringToDouble(Tbx_Freq.Text, isCharError) * 1000000.0

            Case Else
                '正弦波DCバイアスON（DC)
                '正弦波DCバイアスOFF
                If (Cbx_Dc.SelectedIndex = 1) Then
                    '正弦波DCバイアスON(DC)の場合
                    g_Freq = 0
                Else
                    '正弦波DCバイアスOFF
                    g_Freq = StringToDouble(Tbx_Freq.Text, isCharError) 'Hzのまま
                End If
                ' Under DC bias g_Freq is 0 here, so GetFreqIndex receives 0 Hz; its result is the
                ' column used for the level tables.
                g_FreqIndex = GetFreqIndex(g_Freq, g_Model)
        End Select

        'レベル取得

        Select Case g_Model
            Case 5
                g_Lev = StringToDouble(Tbx_Level.Text, isCharError)
            Case 9
                '正弦波DCバイアスON（DC)
                '正弦波DCバイアスOFF
                If (Cbx_Dc.SelectedIndex = 1) Then
                    ' Model 9 under DC uses INIT_LEV (1.0) regardless of the hidden level box.
                    g_Lev = INIT_LEV
                Else
                    g_Lev = StringToDouble(Tbx_Level.Text, isCharError)
                End If

            Case 0 To 4
                g_Lev = 0   'ここでは使用されない。
            Case Else
                If (Cbx_Dc.SelectedIndex = 1) Then
                    ' Other models under DC use 2 V, which lies inside every non -1 cell of both
                    ' default level tables, e.g. {0.1, 2.5} in column 0 and up to 5 elsewhere.
                    g_Lev = 2
                Else
                    g_Lev = StringToDouble(Tbx_Level.Text, isCharError)
                End If

        End Select
    End Sub
#End Region

#Region "Z値の入っている表から最大最小値をセットする"
    '************************************************************************
    '   機能        : 最大/最小値の取得
    '   返値        : True          : 正常
    '                 False         : 使用不能レベル範囲
    '************************************************************************
    Private Function GetMaxMinLev(ByVal model As Integer, ByVal range As Integer, ByVal freq As Integer, ByVal wide As Boolean, ByRef min As Double, ByRef max As Double) As Boolean

        ' The freq parameter is a frequency index, not Hz. An index outside the table bounds
        ' raises IndexOutOfRangeException. Models 0 to 4 yield 0 and 0 and report success.
        Dim ret As Boolean = False

        Select Case model
            Case 5
                min = TblLev_IM3570(range, freq, _MIN)
                max = TblLev_IM3570(range, freq, _MAX)

            Case 9
                If (wide = True) Then
                    min = TblLev_IM3536_Wide(range, freq, _MIN)
                    max = TblLev_IM3536_Wide(range, freq, _MAX)
                Else
                    min = TblLev_IM3536(range, freq, _MIN)
                    max = TblLev_IM3536(range, freq, _MAX)
                End If

            Case 0 To 4
                min = 0
                max = 0

            Case Else
                If (wide = True) Then
                    min = TblLev_IM3523s_Wide(range, freq, _MIN)
                    max = TblLev_IM3523s_Wide(range, freq, _MAX)
                Else
                    min = TblLev_IM3523s(range, freq, _MIN)
                    max = TblLev_IM3523s(range, freq, _MAX)
                End If
        End Select

        '使用不能レベル範囲のチェック
        If (min < 0) Or (max < 0) Then
            ' The message appears only in normal mode, so a failed wide probe is silent and the
            ' normal check follows.
            If (wide = False) Then
                MessageBox.Show(My.Resources.ErrMRFreq, _
                                My.Resources.AppName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            End If
            ret = False
        Else
            ret = True
        End If


        Return ret
    End Function


    '************************************************************************
    '   機能        : 最大/最小値の取得
    '   返値        : True
    '************************************************************************
    Private Function GetMaxMinZ(ByVal model As Integer, ByVal range As Integer, ByVal wide As Boolean, ByRef min As Double, ByRef max As Double) As Boolean

        ' Always returns True. Models 0 to 4 get a fixed 0.1 to 5000 span and never index by
        ' range, which GetSetting stored as -1. The wide tables are read only after the wide level
        ' probe succeeded.
        Select Case model
            Case 5
                min = TblZ_IM3570(range, _MIN)
                max = TblZ_IM3570(range, _MAX)

            Case 9
                If (wide = True) Then
                    min = TblZ_IM3536_Wide(range, _MIN)
                    max = TblZ_IM3536_Wide(range, _MAX)
                Else
                    min = TblZ_IM3536(range, _MIN)
                    max = TblZ_IM3536(range, _MAX)
                End If

            Case 0 To 4
                min = 0.1
                max = 5000

            Case Else
                If (wide = True) Then
                    min = TblZ_IM3523s_Wide(range, _MIN)
                    max = TblZ_IM3523s_Wide(range, _MAX)
                Else
                    min = TblZ_IM3523s(range, _MIN)
                    max = TblZ_IM3523s(range, _MAX)
                End If
        End Select
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Closes this form only; no settings are saved here.
    ''' </summary>
    Private Sub Btn_MR_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_MR_Exit.Click
        Me.Close()
    End Sub
End Class
