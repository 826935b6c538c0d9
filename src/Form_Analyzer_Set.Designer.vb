<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Analyzer_Set
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Analyzer_Set))
        Me.Btn_ANA_set_OK = New System.Windows.Forms.Button()
        Me.Btn_ANA_set_Cancel = New System.Windows.Forms.Button()
        Me.Lbl_ANA_DRAW = New System.Windows.Forms.Label()
        Me.Lbl_ANA_SOURCE = New System.Windows.Forms.Label()
        Me.Cbx_ANA_Draw = New System.Windows.Forms.ComboBox()
        Me.Cbx_ANA_Source = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_TRIGDELAY = New System.Windows.Forms.Label()
        Me.Tbx_ANA_TrigDelay = New System.Windows.Forms.TextBox()
        Me.Lbl_ANA_TRIGDELAY_unit = New System.Windows.Forms.Label()
        Me.Gbx_ANA_sweepsetup = New System.Windows.Forms.GroupBox()
        Me.Lbl_ANA_SPEED = New System.Windows.Forms.Label()
        Me.Lbl_ANA_LEVEL = New System.Windows.Forms.Label()
        Me.Tbx_ANA_LEVEL = New System.Windows.Forms.TextBox()
        Me.Lbl_ANA_AVG = New System.Windows.Forms.Label()
        Me.Lbl_ANA_RANGE = New System.Windows.Forms.Label()
        Me.Lbl_ANA_DELAY = New System.Windows.Forms.Label()
        Me.Lbl_ANA_DCBIAS = New System.Windows.Forms.Label()
        Me.Tbx_ANA_DELAY = New System.Windows.Forms.TextBox()
        Me.Tbx_ANA_DCBIAS = New System.Windows.Forms.TextBox()
        Me.Cbx_ANA_LEVEL = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_LEVEL_unit = New System.Windows.Forms.Label()
        Me.Cbx_ANA_RANGE_auto = New System.Windows.Forms.ComboBox()
        Me.Cbx_ANA_RANGE = New System.Windows.Forms.ComboBox()
        Me.Cbx_ANA_SPEED = New System.Windows.Forms.ComboBox()
        Me.Cbx_ANA_DCBIAS = New System.Windows.Forms.ComboBox()
        Me.Cbx_ANA_DCBIAS_unit = New System.Windows.Forms.Label()
        Me.Nbx_ANA_AVG = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_ANA_DELAY_unit = New System.Windows.Forms.Label()
        Me.Lbl_ANA_FREQ = New System.Windows.Forms.Label()
        Me.Tbx_ANA_FREQ = New System.Windows.Forms.TextBox()
        Me.Lbl_ANA_FREQ_unit = New System.Windows.Forms.Label()
        Me.Gbx_ANA_basicsetup = New System.Windows.Forms.GroupBox()
        Me.Cbx_ANA_LOWZ = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_LOWZ = New System.Windows.Forms.Label()
        Me.Tab_ANA_sweeppoint = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Lbl_ANA_point1_stop_unit = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point1_start_unit = New System.Windows.Forms.Label()
        Me.Tbx_ANA_point1_start = New System.Windows.Forms.TextBox()
        Me.Cbx_ANA_point1_scale = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_point1_scale = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point1_start = New System.Windows.Forms.Label()
        Me.Tbx_ANA_point1_stop = New System.Windows.Forms.TextBox()
        Me.Nbx_ANA_point1_num = New System.Windows.Forms.NumericUpDown()
        Me.Lbx_ANA_point1_num = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point1_stop = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Lbl_ANA_point2_span_unit = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point2_center = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point2_center_unit = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point2_span = New System.Windows.Forms.Label()
        Me.Tbx_ANA_point2_center = New System.Windows.Forms.TextBox()
        Me.Lbl_ANA_point2_num = New System.Windows.Forms.Label()
        Me.Nbx_ANA_point2_num = New System.Windows.Forms.NumericUpDown()
        Me.Tbx_ANA_point2_span = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Lbl_ANA_point3_step_unit = New System.Windows.Forms.Label()
        Me.Nbx_ANA_point3_num = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_ANA_point3_start = New System.Windows.Forms.Label()
        Me.Tbx_ANA_point3_step = New System.Windows.Forms.TextBox()
        Me.Lbl_ANA_point3_start_unit = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point3_num = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point3_step = New System.Windows.Forms.Label()
        Me.Tbx_ANA_point3_start = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Lbl_ANA_point4_interval_unit = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point4_point = New System.Windows.Forms.Label()
        Me.Nbx_ANA_point4_num = New System.Windows.Forms.NumericUpDown()
        Me.Tbx_ANA_point4_point = New System.Windows.Forms.TextBox()
        Me.Lbl_ANA_point4_interval = New System.Windows.Forms.Label()
        Me.Tbx_ANA_point4_interval = New System.Windows.Forms.TextBox()
        Me.Lbl_ANA_point4_num = New System.Windows.Forms.Label()
        Me.Lbl_ANA_point4_point_unit = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Nbx_ANA_point5_num = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_ANA_point5_num = New System.Windows.Forms.Label()
        Me.Gbx_ANA_sweeppoint = New System.Windows.Forms.GroupBox()
        Me.Lbl_ANA_Para2 = New System.Windows.Forms.Label()
        Me.Cbx_ANA_Parameter1 = New System.Windows.Forms.ComboBox()
        Me.Cbx_ANA_Parameter2 = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Para1 = New System.Windows.Forms.Label()
        Me.Gbx_ANA_parameter = New System.Windows.Forms.GroupBox()
        Me.Cbx_ANA_Parameter4 = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Para4 = New System.Windows.Forms.Label()
        Me.Cbx_ANA_Parameter3 = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Para3 = New System.Windows.Forms.Label()
        Me.Gbx_ANA_sweepsetup.SuspendLayout()
        CType(Me.Nbx_ANA_AVG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gbx_ANA_basicsetup.SuspendLayout()
        Me.Tab_ANA_sweeppoint.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Nbx_ANA_point1_num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Nbx_ANA_point2_num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Nbx_ANA_point3_num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.Nbx_ANA_point4_num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.Nbx_ANA_point5_num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gbx_ANA_sweeppoint.SuspendLayout()
        Me.Gbx_ANA_parameter.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_ANA_set_OK
        '
        resources.ApplyResources(Me.Btn_ANA_set_OK, "Btn_ANA_set_OK")
        Me.Btn_ANA_set_OK.Name = "Btn_ANA_set_OK"
        Me.Btn_ANA_set_OK.UseVisualStyleBackColor = True
        '
        'Btn_ANA_set_Cancel
        '
        resources.ApplyResources(Me.Btn_ANA_set_Cancel, "Btn_ANA_set_Cancel")
        Me.Btn_ANA_set_Cancel.Name = "Btn_ANA_set_Cancel"
        Me.Btn_ANA_set_Cancel.UseVisualStyleBackColor = True
        '
        'Lbl_ANA_DRAW
        '
        resources.ApplyResources(Me.Lbl_ANA_DRAW, "Lbl_ANA_DRAW")
        Me.Lbl_ANA_DRAW.Name = "Lbl_ANA_DRAW"
        '
        'Lbl_ANA_SOURCE
        '
        resources.ApplyResources(Me.Lbl_ANA_SOURCE, "Lbl_ANA_SOURCE")
        Me.Lbl_ANA_SOURCE.Name = "Lbl_ANA_SOURCE"
        '
        'Cbx_ANA_Draw
        '
        Me.Cbx_ANA_Draw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Draw.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_Draw, "Cbx_ANA_Draw")
        Me.Cbx_ANA_Draw.Name = "Cbx_ANA_Draw"
        '
        'Cbx_ANA_Source
        '
        Me.Cbx_ANA_Source.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Source.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_Source, "Cbx_ANA_Source")
        Me.Cbx_ANA_Source.Name = "Cbx_ANA_Source"
        '
        'Lbl_ANA_TRIGDELAY
        '
        resources.ApplyResources(Me.Lbl_ANA_TRIGDELAY, "Lbl_ANA_TRIGDELAY")
        Me.Lbl_ANA_TRIGDELAY.Name = "Lbl_ANA_TRIGDELAY"
        '
        'Tbx_ANA_TrigDelay
        '
        resources.ApplyResources(Me.Tbx_ANA_TrigDelay, "Tbx_ANA_TrigDelay")
        Me.Tbx_ANA_TrigDelay.Name = "Tbx_ANA_TrigDelay"
        '
        'Lbl_ANA_TRIGDELAY_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_TRIGDELAY_unit, "Lbl_ANA_TRIGDELAY_unit")
        Me.Lbl_ANA_TRIGDELAY_unit.Name = "Lbl_ANA_TRIGDELAY_unit"
        '
        'Gbx_ANA_sweepsetup
        '
        Me.Gbx_ANA_sweepsetup.Controls.Add(Me.Lbl_ANA_TRIGDELAY_unit)
        Me.Gbx_ANA_sweepsetup.Controls.Add(Me.Tbx_ANA_TrigDelay)
        Me.Gbx_ANA_sweepsetup.Controls.Add(Me.Lbl_ANA_TRIGDELAY)
        Me.Gbx_ANA_sweepsetup.Controls.Add(Me.Cbx_ANA_Source)
        Me.Gbx_ANA_sweepsetup.Controls.Add(Me.Cbx_ANA_Draw)
        Me.Gbx_ANA_sweepsetup.Controls.Add(Me.Lbl_ANA_SOURCE)
        Me.Gbx_ANA_sweepsetup.Controls.Add(Me.Lbl_ANA_DRAW)
        resources.ApplyResources(Me.Gbx_ANA_sweepsetup, "Gbx_ANA_sweepsetup")
        Me.Gbx_ANA_sweepsetup.Name = "Gbx_ANA_sweepsetup"
        Me.Gbx_ANA_sweepsetup.TabStop = False
        '
        'Lbl_ANA_SPEED
        '
        resources.ApplyResources(Me.Lbl_ANA_SPEED, "Lbl_ANA_SPEED")
        Me.Lbl_ANA_SPEED.Name = "Lbl_ANA_SPEED"
        '
        'Lbl_ANA_LEVEL
        '
        resources.ApplyResources(Me.Lbl_ANA_LEVEL, "Lbl_ANA_LEVEL")
        Me.Lbl_ANA_LEVEL.Name = "Lbl_ANA_LEVEL"
        '
        'Tbx_ANA_LEVEL
        '
        resources.ApplyResources(Me.Tbx_ANA_LEVEL, "Tbx_ANA_LEVEL")
        Me.Tbx_ANA_LEVEL.Name = "Tbx_ANA_LEVEL"
        '
        'Lbl_ANA_AVG
        '
        resources.ApplyResources(Me.Lbl_ANA_AVG, "Lbl_ANA_AVG")
        Me.Lbl_ANA_AVG.Name = "Lbl_ANA_AVG"
        '
        'Lbl_ANA_RANGE
        '
        resources.ApplyResources(Me.Lbl_ANA_RANGE, "Lbl_ANA_RANGE")
        Me.Lbl_ANA_RANGE.Name = "Lbl_ANA_RANGE"
        '
        'Lbl_ANA_DELAY
        '
        resources.ApplyResources(Me.Lbl_ANA_DELAY, "Lbl_ANA_DELAY")
        Me.Lbl_ANA_DELAY.Name = "Lbl_ANA_DELAY"
        '
        'Lbl_ANA_DCBIAS
        '
        resources.ApplyResources(Me.Lbl_ANA_DCBIAS, "Lbl_ANA_DCBIAS")
        Me.Lbl_ANA_DCBIAS.Name = "Lbl_ANA_DCBIAS"
        '
        'Tbx_ANA_DELAY
        '
        resources.ApplyResources(Me.Tbx_ANA_DELAY, "Tbx_ANA_DELAY")
        Me.Tbx_ANA_DELAY.Name = "Tbx_ANA_DELAY"
        '
        'Tbx_ANA_DCBIAS
        '
        resources.ApplyResources(Me.Tbx_ANA_DCBIAS, "Tbx_ANA_DCBIAS")
        Me.Tbx_ANA_DCBIAS.Name = "Tbx_ANA_DCBIAS"
        '
        'Cbx_ANA_LEVEL
        '
        Me.Cbx_ANA_LEVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_LEVEL.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_LEVEL, "Cbx_ANA_LEVEL")
        Me.Cbx_ANA_LEVEL.Name = "Cbx_ANA_LEVEL"
        '
        'Lbl_ANA_LEVEL_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_LEVEL_unit, "Lbl_ANA_LEVEL_unit")
        Me.Lbl_ANA_LEVEL_unit.Name = "Lbl_ANA_LEVEL_unit"
        '
        'Cbx_ANA_RANGE_auto
        '
        Me.Cbx_ANA_RANGE_auto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_RANGE_auto.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_RANGE_auto, "Cbx_ANA_RANGE_auto")
        Me.Cbx_ANA_RANGE_auto.Name = "Cbx_ANA_RANGE_auto"
        '
        'Cbx_ANA_RANGE
        '
        Me.Cbx_ANA_RANGE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Cbx_ANA_RANGE, "Cbx_ANA_RANGE")
        Me.Cbx_ANA_RANGE.FormattingEnabled = True
        Me.Cbx_ANA_RANGE.Name = "Cbx_ANA_RANGE"
        '
        'Cbx_ANA_SPEED
        '
        Me.Cbx_ANA_SPEED.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_SPEED.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_SPEED, "Cbx_ANA_SPEED")
        Me.Cbx_ANA_SPEED.Name = "Cbx_ANA_SPEED"
        '
        'Cbx_ANA_DCBIAS
        '
        Me.Cbx_ANA_DCBIAS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_DCBIAS.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_DCBIAS, "Cbx_ANA_DCBIAS")
        Me.Cbx_ANA_DCBIAS.Name = "Cbx_ANA_DCBIAS"
        '
        'Cbx_ANA_DCBIAS_unit
        '
        resources.ApplyResources(Me.Cbx_ANA_DCBIAS_unit, "Cbx_ANA_DCBIAS_unit")
        Me.Cbx_ANA_DCBIAS_unit.Name = "Cbx_ANA_DCBIAS_unit"
        '
        'Nbx_ANA_AVG
        '
        resources.ApplyResources(Me.Nbx_ANA_AVG, "Nbx_ANA_AVG")
        Me.Nbx_ANA_AVG.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.Nbx_ANA_AVG.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nbx_ANA_AVG.Name = "Nbx_ANA_AVG"
        Me.Nbx_ANA_AVG.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_ANA_DELAY_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_DELAY_unit, "Lbl_ANA_DELAY_unit")
        Me.Lbl_ANA_DELAY_unit.Name = "Lbl_ANA_DELAY_unit"
        '
        'Lbl_ANA_FREQ
        '
        resources.ApplyResources(Me.Lbl_ANA_FREQ, "Lbl_ANA_FREQ")
        Me.Lbl_ANA_FREQ.Name = "Lbl_ANA_FREQ"
        '
        'Tbx_ANA_FREQ
        '
        resources.ApplyResources(Me.Tbx_ANA_FREQ, "Tbx_ANA_FREQ")
        Me.Tbx_ANA_FREQ.Name = "Tbx_ANA_FREQ"
        '
        'Lbl_ANA_FREQ_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_FREQ_unit, "Lbl_ANA_FREQ_unit")
        Me.Lbl_ANA_FREQ_unit.Name = "Lbl_ANA_FREQ_unit"
        '
        'Gbx_ANA_basicsetup
        '
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Cbx_ANA_LOWZ)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_LOWZ)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_FREQ_unit)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Tbx_ANA_FREQ)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_FREQ)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_DELAY_unit)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Nbx_ANA_AVG)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Cbx_ANA_DCBIAS_unit)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Cbx_ANA_DCBIAS)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Cbx_ANA_SPEED)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Cbx_ANA_RANGE)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Cbx_ANA_RANGE_auto)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_LEVEL_unit)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Cbx_ANA_LEVEL)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Tbx_ANA_DCBIAS)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Tbx_ANA_DELAY)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_DCBIAS)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_DELAY)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_RANGE)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_AVG)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Tbx_ANA_LEVEL)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_LEVEL)
        Me.Gbx_ANA_basicsetup.Controls.Add(Me.Lbl_ANA_SPEED)
        resources.ApplyResources(Me.Gbx_ANA_basicsetup, "Gbx_ANA_basicsetup")
        Me.Gbx_ANA_basicsetup.Name = "Gbx_ANA_basicsetup"
        Me.Gbx_ANA_basicsetup.TabStop = False
        '
        'Cbx_ANA_LOWZ
        '
        Me.Cbx_ANA_LOWZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_LOWZ.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_LOWZ, "Cbx_ANA_LOWZ")
        Me.Cbx_ANA_LOWZ.Name = "Cbx_ANA_LOWZ"
        '
        'Lbl_ANA_LOWZ
        '
        resources.ApplyResources(Me.Lbl_ANA_LOWZ, "Lbl_ANA_LOWZ")
        Me.Lbl_ANA_LOWZ.Name = "Lbl_ANA_LOWZ"
        '
        'Tab_ANA_sweeppoint
        '
        Me.Tab_ANA_sweeppoint.Controls.Add(Me.TabPage1)
        Me.Tab_ANA_sweeppoint.Controls.Add(Me.TabPage2)
        Me.Tab_ANA_sweeppoint.Controls.Add(Me.TabPage3)
        Me.Tab_ANA_sweeppoint.Controls.Add(Me.TabPage4)
        Me.Tab_ANA_sweeppoint.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.Tab_ANA_sweeppoint, "Tab_ANA_sweeppoint")
        Me.Tab_ANA_sweeppoint.Name = "Tab_ANA_sweeppoint"
        Me.Tab_ANA_sweeppoint.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Lbl_ANA_point1_stop_unit)
        Me.TabPage1.Controls.Add(Me.Lbl_ANA_point1_start_unit)
        Me.TabPage1.Controls.Add(Me.Tbx_ANA_point1_start)
        Me.TabPage1.Controls.Add(Me.Cbx_ANA_point1_scale)
        Me.TabPage1.Controls.Add(Me.Lbl_ANA_point1_scale)
        Me.TabPage1.Controls.Add(Me.Lbl_ANA_point1_start)
        Me.TabPage1.Controls.Add(Me.Tbx_ANA_point1_stop)
        Me.TabPage1.Controls.Add(Me.Nbx_ANA_point1_num)
        Me.TabPage1.Controls.Add(Me.Lbx_ANA_point1_num)
        Me.TabPage1.Controls.Add(Me.Lbl_ANA_point1_stop)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Lbl_ANA_point1_stop_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point1_stop_unit, "Lbl_ANA_point1_stop_unit")
        Me.Lbl_ANA_point1_stop_unit.Name = "Lbl_ANA_point1_stop_unit"
        '
        'Lbl_ANA_point1_start_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point1_start_unit, "Lbl_ANA_point1_start_unit")
        Me.Lbl_ANA_point1_start_unit.Name = "Lbl_ANA_point1_start_unit"
        '
        'Tbx_ANA_point1_start
        '
        resources.ApplyResources(Me.Tbx_ANA_point1_start, "Tbx_ANA_point1_start")
        Me.Tbx_ANA_point1_start.Name = "Tbx_ANA_point1_start"
        '
        'Cbx_ANA_point1_scale
        '
        Me.Cbx_ANA_point1_scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_point1_scale.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_point1_scale, "Cbx_ANA_point1_scale")
        Me.Cbx_ANA_point1_scale.Name = "Cbx_ANA_point1_scale"
        '
        'Lbl_ANA_point1_scale
        '
        resources.ApplyResources(Me.Lbl_ANA_point1_scale, "Lbl_ANA_point1_scale")
        Me.Lbl_ANA_point1_scale.Name = "Lbl_ANA_point1_scale"
        '
        'Lbl_ANA_point1_start
        '
        resources.ApplyResources(Me.Lbl_ANA_point1_start, "Lbl_ANA_point1_start")
        Me.Lbl_ANA_point1_start.Name = "Lbl_ANA_point1_start"
        '
        'Tbx_ANA_point1_stop
        '
        resources.ApplyResources(Me.Tbx_ANA_point1_stop, "Tbx_ANA_point1_stop")
        Me.Tbx_ANA_point1_stop.Name = "Tbx_ANA_point1_stop"
        '
        'Nbx_ANA_point1_num
        '
        resources.ApplyResources(Me.Nbx_ANA_point1_num, "Nbx_ANA_point1_num")
        Me.Nbx_ANA_point1_num.Maximum = New Decimal(New Integer() {801, 0, 0, 0})
        Me.Nbx_ANA_point1_num.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Nbx_ANA_point1_num.Name = "Nbx_ANA_point1_num"
        Me.Nbx_ANA_point1_num.Value = New Decimal(New Integer() {201, 0, 0, 0})
        '
        'Lbx_ANA_point1_num
        '
        resources.ApplyResources(Me.Lbx_ANA_point1_num, "Lbx_ANA_point1_num")
        Me.Lbx_ANA_point1_num.Name = "Lbx_ANA_point1_num"
        '
        'Lbl_ANA_point1_stop
        '
        resources.ApplyResources(Me.Lbl_ANA_point1_stop, "Lbl_ANA_point1_stop")
        Me.Lbl_ANA_point1_stop.Name = "Lbl_ANA_point1_stop"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Lbl_ANA_point2_span_unit)
        Me.TabPage2.Controls.Add(Me.Lbl_ANA_point2_center)
        Me.TabPage2.Controls.Add(Me.Lbl_ANA_point2_center_unit)
        Me.TabPage2.Controls.Add(Me.Lbl_ANA_point2_span)
        Me.TabPage2.Controls.Add(Me.Tbx_ANA_point2_center)
        Me.TabPage2.Controls.Add(Me.Lbl_ANA_point2_num)
        Me.TabPage2.Controls.Add(Me.Nbx_ANA_point2_num)
        Me.TabPage2.Controls.Add(Me.Tbx_ANA_point2_span)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Lbl_ANA_point2_span_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point2_span_unit, "Lbl_ANA_point2_span_unit")
        Me.Lbl_ANA_point2_span_unit.Name = "Lbl_ANA_point2_span_unit"
        '
        'Lbl_ANA_point2_center
        '
        resources.ApplyResources(Me.Lbl_ANA_point2_center, "Lbl_ANA_point2_center")
        Me.Lbl_ANA_point2_center.Name = "Lbl_ANA_point2_center"
        '
        'Lbl_ANA_point2_center_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point2_center_unit, "Lbl_ANA_point2_center_unit")
        Me.Lbl_ANA_point2_center_unit.Name = "Lbl_ANA_point2_center_unit"
        '
        'Lbl_ANA_point2_span
        '
        resources.ApplyResources(Me.Lbl_ANA_point2_span, "Lbl_ANA_point2_span")
        Me.Lbl_ANA_point2_span.Name = "Lbl_ANA_point2_span"
        '
        'Tbx_ANA_point2_center
        '
        resources.ApplyResources(Me.Tbx_ANA_point2_center, "Tbx_ANA_point2_center")
        Me.Tbx_ANA_point2_center.Name = "Tbx_ANA_point2_center"
        '
        'Lbl_ANA_point2_num
        '
        resources.ApplyResources(Me.Lbl_ANA_point2_num, "Lbl_ANA_point2_num")
        Me.Lbl_ANA_point2_num.Name = "Lbl_ANA_point2_num"
        '
        'Nbx_ANA_point2_num
        '
        resources.ApplyResources(Me.Nbx_ANA_point2_num, "Nbx_ANA_point2_num")
        Me.Nbx_ANA_point2_num.Maximum = New Decimal(New Integer() {801, 0, 0, 0})
        Me.Nbx_ANA_point2_num.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Nbx_ANA_point2_num.Name = "Nbx_ANA_point2_num"
        Me.Nbx_ANA_point2_num.Value = New Decimal(New Integer() {201, 0, 0, 0})
        '
        'Tbx_ANA_point2_span
        '
        resources.ApplyResources(Me.Tbx_ANA_point2_span, "Tbx_ANA_point2_span")
        Me.Tbx_ANA_point2_span.Name = "Tbx_ANA_point2_span"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Lbl_ANA_point3_step_unit)
        Me.TabPage3.Controls.Add(Me.Nbx_ANA_point3_num)
        Me.TabPage3.Controls.Add(Me.Lbl_ANA_point3_start)
        Me.TabPage3.Controls.Add(Me.Tbx_ANA_point3_step)
        Me.TabPage3.Controls.Add(Me.Lbl_ANA_point3_start_unit)
        Me.TabPage3.Controls.Add(Me.Lbl_ANA_point3_num)
        Me.TabPage3.Controls.Add(Me.Lbl_ANA_point3_step)
        Me.TabPage3.Controls.Add(Me.Tbx_ANA_point3_start)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Lbl_ANA_point3_step_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point3_step_unit, "Lbl_ANA_point3_step_unit")
        Me.Lbl_ANA_point3_step_unit.Name = "Lbl_ANA_point3_step_unit"
        '
        'Nbx_ANA_point3_num
        '
        resources.ApplyResources(Me.Nbx_ANA_point3_num, "Nbx_ANA_point3_num")
        Me.Nbx_ANA_point3_num.Maximum = New Decimal(New Integer() {801, 0, 0, 0})
        Me.Nbx_ANA_point3_num.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Nbx_ANA_point3_num.Name = "Nbx_ANA_point3_num"
        Me.Nbx_ANA_point3_num.Value = New Decimal(New Integer() {201, 0, 0, 0})
        '
        'Lbl_ANA_point3_start
        '
        resources.ApplyResources(Me.Lbl_ANA_point3_start, "Lbl_ANA_point3_start")
        Me.Lbl_ANA_point3_start.Name = "Lbl_ANA_point3_start"
        '
        'Tbx_ANA_point3_step
        '
        resources.ApplyResources(Me.Tbx_ANA_point3_step, "Tbx_ANA_point3_step")
        Me.Tbx_ANA_point3_step.Name = "Tbx_ANA_point3_step"
        '
        'Lbl_ANA_point3_start_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point3_start_unit, "Lbl_ANA_point3_start_unit")
        Me.Lbl_ANA_point3_start_unit.Name = "Lbl_ANA_point3_start_unit"
        '
        'Lbl_ANA_point3_num
        '
        resources.ApplyResources(Me.Lbl_ANA_point3_num, "Lbl_ANA_point3_num")
        Me.Lbl_ANA_point3_num.Name = "Lbl_ANA_point3_num"
        '
        'Lbl_ANA_point3_step
        '
        resources.ApplyResources(Me.Lbl_ANA_point3_step, "Lbl_ANA_point3_step")
        Me.Lbl_ANA_point3_step.Name = "Lbl_ANA_point3_step"
        '
        'Tbx_ANA_point3_start
        '
        resources.ApplyResources(Me.Tbx_ANA_point3_start, "Tbx_ANA_point3_start")
        Me.Tbx_ANA_point3_start.Name = "Tbx_ANA_point3_start"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Lbl_ANA_point4_interval_unit)
        Me.TabPage4.Controls.Add(Me.Lbl_ANA_point4_point)
        Me.TabPage4.Controls.Add(Me.Nbx_ANA_point4_num)
        Me.TabPage4.Controls.Add(Me.Tbx_ANA_point4_point)
        Me.TabPage4.Controls.Add(Me.Lbl_ANA_point4_interval)
        Me.TabPage4.Controls.Add(Me.Tbx_ANA_point4_interval)
        Me.TabPage4.Controls.Add(Me.Lbl_ANA_point4_num)
        Me.TabPage4.Controls.Add(Me.Lbl_ANA_point4_point_unit)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Lbl_ANA_point4_interval_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point4_interval_unit, "Lbl_ANA_point4_interval_unit")
        Me.Lbl_ANA_point4_interval_unit.Name = "Lbl_ANA_point4_interval_unit"
        '
        'Lbl_ANA_point4_point
        '
        resources.ApplyResources(Me.Lbl_ANA_point4_point, "Lbl_ANA_point4_point")
        Me.Lbl_ANA_point4_point.Name = "Lbl_ANA_point4_point"
        '
        'Nbx_ANA_point4_num
        '
        resources.ApplyResources(Me.Nbx_ANA_point4_num, "Nbx_ANA_point4_num")
        Me.Nbx_ANA_point4_num.Maximum = New Decimal(New Integer() {801, 0, 0, 0})
        Me.Nbx_ANA_point4_num.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Nbx_ANA_point4_num.Name = "Nbx_ANA_point4_num"
        Me.Nbx_ANA_point4_num.Value = New Decimal(New Integer() {201, 0, 0, 0})
        '
        'Tbx_ANA_point4_point
        '
        resources.ApplyResources(Me.Tbx_ANA_point4_point, "Tbx_ANA_point4_point")
        Me.Tbx_ANA_point4_point.Name = "Tbx_ANA_point4_point"
        '
        'Lbl_ANA_point4_interval
        '
        resources.ApplyResources(Me.Lbl_ANA_point4_interval, "Lbl_ANA_point4_interval")
        Me.Lbl_ANA_point4_interval.Name = "Lbl_ANA_point4_interval"
        '
        'Tbx_ANA_point4_interval
        '
        resources.ApplyResources(Me.Tbx_ANA_point4_interval, "Tbx_ANA_point4_interval")
        Me.Tbx_ANA_point4_interval.Name = "Tbx_ANA_point4_interval"
        '
        'Lbl_ANA_point4_num
        '
        resources.ApplyResources(Me.Lbl_ANA_point4_num, "Lbl_ANA_point4_num")
        Me.Lbl_ANA_point4_num.Name = "Lbl_ANA_point4_num"
        '
        'Lbl_ANA_point4_point_unit
        '
        resources.ApplyResources(Me.Lbl_ANA_point4_point_unit, "Lbl_ANA_point4_point_unit")
        Me.Lbl_ANA_point4_point_unit.Name = "Lbl_ANA_point4_point_unit"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Nbx_ANA_point5_num)
        Me.TabPage5.Controls.Add(Me.Lbl_ANA_point5_num)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Nbx_ANA_point5_num
        '
        resources.ApplyResources(Me.Nbx_ANA_point5_num, "Nbx_ANA_point5_num")
        Me.Nbx_ANA_point5_num.Maximum = New Decimal(New Integer() {801, 0, 0, 0})
        Me.Nbx_ANA_point5_num.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Nbx_ANA_point5_num.Name = "Nbx_ANA_point5_num"
        Me.Nbx_ANA_point5_num.Value = New Decimal(New Integer() {201, 0, 0, 0})
        '
        'Lbl_ANA_point5_num
        '
        resources.ApplyResources(Me.Lbl_ANA_point5_num, "Lbl_ANA_point5_num")
        Me.Lbl_ANA_point5_num.Name = "Lbl_ANA_point5_num"
        '
        'Gbx_ANA_sweeppoint
        '
        Me.Gbx_ANA_sweeppoint.Controls.Add(Me.Tab_ANA_sweeppoint)
        resources.ApplyResources(Me.Gbx_ANA_sweeppoint, "Gbx_ANA_sweeppoint")
        Me.Gbx_ANA_sweeppoint.Name = "Gbx_ANA_sweeppoint"
        Me.Gbx_ANA_sweeppoint.TabStop = False
        '
        'Lbl_ANA_Para2
        '
        resources.ApplyResources(Me.Lbl_ANA_Para2, "Lbl_ANA_Para2")
        Me.Lbl_ANA_Para2.Name = "Lbl_ANA_Para2"
        '
        'Cbx_ANA_Parameter1
        '
        Me.Cbx_ANA_Parameter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Parameter1.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_Parameter1, "Cbx_ANA_Parameter1")
        Me.Cbx_ANA_Parameter1.Name = "Cbx_ANA_Parameter1"
        '
        'Cbx_ANA_Parameter2
        '
        Me.Cbx_ANA_Parameter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Parameter2.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_Parameter2, "Cbx_ANA_Parameter2")
        Me.Cbx_ANA_Parameter2.Name = "Cbx_ANA_Parameter2"
        '
        'Lbl_ANA_Para1
        '
        resources.ApplyResources(Me.Lbl_ANA_Para1, "Lbl_ANA_Para1")
        Me.Lbl_ANA_Para1.Name = "Lbl_ANA_Para1"
        '
        'Gbx_ANA_parameter
        '
        Me.Gbx_ANA_parameter.Controls.Add(Me.Cbx_ANA_Parameter4)
        Me.Gbx_ANA_parameter.Controls.Add(Me.Lbl_ANA_Para4)
        Me.Gbx_ANA_parameter.Controls.Add(Me.Cbx_ANA_Parameter3)
        Me.Gbx_ANA_parameter.Controls.Add(Me.Lbl_ANA_Para3)
        Me.Gbx_ANA_parameter.Controls.Add(Me.Lbl_ANA_Para1)
        Me.Gbx_ANA_parameter.Controls.Add(Me.Cbx_ANA_Parameter2)
        Me.Gbx_ANA_parameter.Controls.Add(Me.Cbx_ANA_Parameter1)
        Me.Gbx_ANA_parameter.Controls.Add(Me.Lbl_ANA_Para2)
        resources.ApplyResources(Me.Gbx_ANA_parameter, "Gbx_ANA_parameter")
        Me.Gbx_ANA_parameter.Name = "Gbx_ANA_parameter"
        Me.Gbx_ANA_parameter.TabStop = False
        '
        'Cbx_ANA_Parameter4
        '
        Me.Cbx_ANA_Parameter4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Parameter4.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_Parameter4, "Cbx_ANA_Parameter4")
        Me.Cbx_ANA_Parameter4.Name = "Cbx_ANA_Parameter4"
        '
        'Lbl_ANA_Para4
        '
        resources.ApplyResources(Me.Lbl_ANA_Para4, "Lbl_ANA_Para4")
        Me.Lbl_ANA_Para4.Name = "Lbl_ANA_Para4"
        '
        'Cbx_ANA_Parameter3
        '
        Me.Cbx_ANA_Parameter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Parameter3.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_ANA_Parameter3, "Cbx_ANA_Parameter3")
        Me.Cbx_ANA_Parameter3.Name = "Cbx_ANA_Parameter3"
        '
        'Lbl_ANA_Para3
        '
        resources.ApplyResources(Me.Lbl_ANA_Para3, "Lbl_ANA_Para3")
        Me.Lbl_ANA_Para3.Name = "Lbl_ANA_Para3"
        '
        'Form_Analyzer_Set
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Gbx_ANA_parameter)
        Me.Controls.Add(Me.Gbx_ANA_sweeppoint)
        Me.Controls.Add(Me.Gbx_ANA_basicsetup)
        Me.Controls.Add(Me.Gbx_ANA_sweepsetup)
        Me.Controls.Add(Me.Btn_ANA_set_OK)
        Me.Controls.Add(Me.Btn_ANA_set_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Analyzer_Set"
        Me.ShowInTaskbar = False
        Me.Gbx_ANA_sweepsetup.ResumeLayout(False)
        Me.Gbx_ANA_sweepsetup.PerformLayout()
        CType(Me.Nbx_ANA_AVG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gbx_ANA_basicsetup.ResumeLayout(False)
        Me.Gbx_ANA_basicsetup.PerformLayout()
        Me.Tab_ANA_sweeppoint.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Nbx_ANA_point1_num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Nbx_ANA_point2_num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Nbx_ANA_point3_num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.Nbx_ANA_point4_num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.Nbx_ANA_point5_num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gbx_ANA_sweeppoint.ResumeLayout(False)
        Me.Gbx_ANA_parameter.ResumeLayout(False)
        Me.Gbx_ANA_parameter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_ANA_set_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_ANA_set_Cancel As System.Windows.Forms.Button
    Friend WithEvents Lbl_ANA_DRAW As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_SOURCE As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Draw As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_ANA_Source As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_TRIGDELAY As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_TrigDelay As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ANA_TRIGDELAY_unit As System.Windows.Forms.Label
    Friend WithEvents Gbx_ANA_sweepsetup As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_ANA_SPEED As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_LEVEL As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_LEVEL As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ANA_AVG As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_RANGE As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_DELAY As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_DCBIAS As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_DELAY As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_ANA_DCBIAS As System.Windows.Forms.TextBox
    Friend WithEvents Cbx_ANA_LEVEL As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_LEVEL_unit As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_RANGE_auto As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_ANA_RANGE As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_ANA_SPEED As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_ANA_DCBIAS As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_ANA_DCBIAS_unit As System.Windows.Forms.Label
    Friend WithEvents Nbx_ANA_AVG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ANA_DELAY_unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_FREQ As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_FREQ As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ANA_FREQ_unit As System.Windows.Forms.Label
    Friend WithEvents Gbx_ANA_basicsetup As System.Windows.Forms.GroupBox
    Friend WithEvents Tab_ANA_sweeppoint As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_ANA_point1_stop_unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point1_start_unit As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_point1_start As System.Windows.Forms.TextBox
    Friend WithEvents Cbx_ANA_point1_scale As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_point1_scale As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point1_start As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_point1_stop As System.Windows.Forms.TextBox
    Friend WithEvents Nbx_ANA_point1_num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbx_ANA_point1_num As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point1_stop As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_ANA_point2_span_unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point2_center As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point2_center_unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point2_span As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_point2_center As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ANA_point2_num As System.Windows.Forms.Label
    Friend WithEvents Nbx_ANA_point2_num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Tbx_ANA_point2_span As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_ANA_point3_step_unit As System.Windows.Forms.Label
    Friend WithEvents Nbx_ANA_point3_num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ANA_point3_start As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_point3_step As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ANA_point3_start_unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point3_num As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point3_step As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_point3_start As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_ANA_point4_interval_unit As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point4_point As System.Windows.Forms.Label
    Friend WithEvents Nbx_ANA_point4_num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Tbx_ANA_point4_point As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ANA_point4_interval As System.Windows.Forms.Label
    Friend WithEvents Tbx_ANA_point4_interval As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ANA_point4_num As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_point4_point_unit As System.Windows.Forms.Label
    Friend WithEvents Gbx_ANA_sweeppoint As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_ANA_Para2 As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Parameter1 As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_ANA_Parameter2 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Para1 As System.Windows.Forms.Label
    Friend WithEvents Gbx_ANA_parameter As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_ANA_LOWZ As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_LOWZ As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Parameter4 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Para4 As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Parameter3 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Para3 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Nbx_ANA_point5_num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ANA_point5_num As System.Windows.Forms.Label
End Class
