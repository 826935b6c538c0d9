<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Analyzer_Graph
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Analyzer_Graph))
        Me.Btn_ANA_set_OK = New System.Windows.Forms.Button()
        Me.Gbx_ANA_Graph_x = New System.Windows.Forms.GroupBox()
        Me.Cbx_ANA_Graph_x_scale = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Graph_x_scale = New System.Windows.Forms.Label()
        Me.Gbx_ANA_Graph_y = New System.Windows.Forms.GroupBox()
        Me.Gbx_ANA_Graph_para4 = New System.Windows.Forms.GroupBox()
        Me.Cbx_ANA_Graph_y_para4_view = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Graph_y_para4_grid = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para4_scale = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para4_color = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para4_view = New System.Windows.Forms.Label()
        Me.Cbx_ANA_Graph_y_para4_grid = New System.Windows.Forms.ComboBox()
        Me.Btn_ANA_Graph_y_para4_color = New System.Windows.Forms.Button()
        Me.Cbx_ANA_Graph_y_para4_scale = New System.Windows.Forms.ComboBox()
        Me.Gbx_ANA_Graph_para3 = New System.Windows.Forms.GroupBox()
        Me.Cbx_ANA_Graph_y_para3_view = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Graph_y_para3_grid = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para3_scale = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para3_color = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para3_view = New System.Windows.Forms.Label()
        Me.Cbx_ANA_Graph_y_para3_grid = New System.Windows.Forms.ComboBox()
        Me.Btn_ANA_Graph_y_para3_color = New System.Windows.Forms.Button()
        Me.Cbx_ANA_Graph_y_para3_scale = New System.Windows.Forms.ComboBox()
        Me.Gbx_ANA_Graph_para2 = New System.Windows.Forms.GroupBox()
        Me.Cbx_ANA_Graph_y_para2_view = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Graph_y_para2_grid = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para2_scale = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para2_color = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para2_view = New System.Windows.Forms.Label()
        Me.Cbx_ANA_Graph_y_para2_grid = New System.Windows.Forms.ComboBox()
        Me.Btn_ANA_Graph_y_para2_color = New System.Windows.Forms.Button()
        Me.Cbx_ANA_Graph_y_para2_scale = New System.Windows.Forms.ComboBox()
        Me.Gbx_ANA_Graph_para1 = New System.Windows.Forms.GroupBox()
        Me.Cbx_ANA_Graph_y_para1_view = New System.Windows.Forms.ComboBox()
        Me.Lbl_ANA_Graph_y_para1_grid = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para1_scale = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para1_color = New System.Windows.Forms.Label()
        Me.Lbl_ANA_Graph_y_para1_view = New System.Windows.Forms.Label()
        Me.Cbx_ANA_Graph_y_para1_grid = New System.Windows.Forms.ComboBox()
        Me.Btn_ANA_Graph_y_para1_color = New System.Windows.Forms.Button()
        Me.Cbx_ANA_Graph_y_para1_scale = New System.Windows.Forms.ComboBox()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.Btn_ANA_set_reset = New System.Windows.Forms.Button()
        Me.Gbx_ANA_Graph_x.SuspendLayout()
        Me.Gbx_ANA_Graph_y.SuspendLayout()
        Me.Gbx_ANA_Graph_para4.SuspendLayout()
        Me.Gbx_ANA_Graph_para3.SuspendLayout()
        Me.Gbx_ANA_Graph_para2.SuspendLayout()
        Me.Gbx_ANA_Graph_para1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_ANA_set_OK
        '
        resources.ApplyResources(Me.Btn_ANA_set_OK, "Btn_ANA_set_OK")
        Me.Btn_ANA_set_OK.Name = "Btn_ANA_set_OK"
        Me.Btn_ANA_set_OK.UseVisualStyleBackColor = True
        '
        'Gbx_ANA_Graph_x
        '
        resources.ApplyResources(Me.Gbx_ANA_Graph_x, "Gbx_ANA_Graph_x")
        Me.Gbx_ANA_Graph_x.Controls.Add(Me.Cbx_ANA_Graph_x_scale)
        Me.Gbx_ANA_Graph_x.Controls.Add(Me.Lbl_ANA_Graph_x_scale)
        Me.Gbx_ANA_Graph_x.Name = "Gbx_ANA_Graph_x"
        Me.Gbx_ANA_Graph_x.TabStop = False
        '
        'Cbx_ANA_Graph_x_scale
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_x_scale, "Cbx_ANA_Graph_x_scale")
        Me.Cbx_ANA_Graph_x_scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_x_scale.FormattingEnabled = True
        Me.Cbx_ANA_Graph_x_scale.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_x_scale.Items"), resources.GetString("Cbx_ANA_Graph_x_scale.Items1")})
        Me.Cbx_ANA_Graph_x_scale.Name = "Cbx_ANA_Graph_x_scale"
        '
        'Lbl_ANA_Graph_x_scale
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_x_scale, "Lbl_ANA_Graph_x_scale")
        Me.Lbl_ANA_Graph_x_scale.Name = "Lbl_ANA_Graph_x_scale"
        '
        'Gbx_ANA_Graph_y
        '
        resources.ApplyResources(Me.Gbx_ANA_Graph_y, "Gbx_ANA_Graph_y")
        Me.Gbx_ANA_Graph_y.Controls.Add(Me.Gbx_ANA_Graph_para4)
        Me.Gbx_ANA_Graph_y.Controls.Add(Me.Gbx_ANA_Graph_para3)
        Me.Gbx_ANA_Graph_y.Controls.Add(Me.Gbx_ANA_Graph_para2)
        Me.Gbx_ANA_Graph_y.Controls.Add(Me.Gbx_ANA_Graph_para1)
        Me.Gbx_ANA_Graph_y.Name = "Gbx_ANA_Graph_y"
        Me.Gbx_ANA_Graph_y.TabStop = False
        '
        'Gbx_ANA_Graph_para4
        '
        resources.ApplyResources(Me.Gbx_ANA_Graph_para4, "Gbx_ANA_Graph_para4")
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Cbx_ANA_Graph_y_para4_view)
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Lbl_ANA_Graph_y_para4_grid)
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Lbl_ANA_Graph_y_para4_scale)
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Lbl_ANA_Graph_y_para4_color)
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Lbl_ANA_Graph_y_para4_view)
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Cbx_ANA_Graph_y_para4_grid)
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Btn_ANA_Graph_y_para4_color)
        Me.Gbx_ANA_Graph_para4.Controls.Add(Me.Cbx_ANA_Graph_y_para4_scale)
        Me.Gbx_ANA_Graph_para4.Name = "Gbx_ANA_Graph_para4"
        Me.Gbx_ANA_Graph_para4.TabStop = False
        '
        'Cbx_ANA_Graph_y_para4_view
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para4_view, "Cbx_ANA_Graph_y_para4_view")
        Me.Cbx_ANA_Graph_y_para4_view.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para4_view.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para4_view.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para4_view.Items"), resources.GetString("Cbx_ANA_Graph_y_para4_view.Items1")})
        Me.Cbx_ANA_Graph_y_para4_view.Name = "Cbx_ANA_Graph_y_para4_view"
        '
        'Lbl_ANA_Graph_y_para4_grid
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para4_grid, "Lbl_ANA_Graph_y_para4_grid")
        Me.Lbl_ANA_Graph_y_para4_grid.Name = "Lbl_ANA_Graph_y_para4_grid"
        '
        'Lbl_ANA_Graph_y_para4_scale
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para4_scale, "Lbl_ANA_Graph_y_para4_scale")
        Me.Lbl_ANA_Graph_y_para4_scale.Name = "Lbl_ANA_Graph_y_para4_scale"
        '
        'Lbl_ANA_Graph_y_para4_color
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para4_color, "Lbl_ANA_Graph_y_para4_color")
        Me.Lbl_ANA_Graph_y_para4_color.Name = "Lbl_ANA_Graph_y_para4_color"
        '
        'Lbl_ANA_Graph_y_para4_view
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para4_view, "Lbl_ANA_Graph_y_para4_view")
        Me.Lbl_ANA_Graph_y_para4_view.Name = "Lbl_ANA_Graph_y_para4_view"
        '
        'Cbx_ANA_Graph_y_para4_grid
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para4_grid, "Cbx_ANA_Graph_y_para4_grid")
        Me.Cbx_ANA_Graph_y_para4_grid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para4_grid.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para4_grid.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para4_grid.Items"), resources.GetString("Cbx_ANA_Graph_y_para4_grid.Items1")})
        Me.Cbx_ANA_Graph_y_para4_grid.Name = "Cbx_ANA_Graph_y_para4_grid"
        '
        'Btn_ANA_Graph_y_para4_color
        '
        resources.ApplyResources(Me.Btn_ANA_Graph_y_para4_color, "Btn_ANA_Graph_y_para4_color")
        Me.Btn_ANA_Graph_y_para4_color.Name = "Btn_ANA_Graph_y_para4_color"
        Me.Btn_ANA_Graph_y_para4_color.UseVisualStyleBackColor = True
        '
        'Cbx_ANA_Graph_y_para4_scale
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para4_scale, "Cbx_ANA_Graph_y_para4_scale")
        Me.Cbx_ANA_Graph_y_para4_scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para4_scale.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para4_scale.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para4_scale.Items"), resources.GetString("Cbx_ANA_Graph_y_para4_scale.Items1")})
        Me.Cbx_ANA_Graph_y_para4_scale.Name = "Cbx_ANA_Graph_y_para4_scale"
        '
        'Gbx_ANA_Graph_para3
        '
        resources.ApplyResources(Me.Gbx_ANA_Graph_para3, "Gbx_ANA_Graph_para3")
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Cbx_ANA_Graph_y_para3_view)
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Lbl_ANA_Graph_y_para3_grid)
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Lbl_ANA_Graph_y_para3_scale)
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Lbl_ANA_Graph_y_para3_color)
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Lbl_ANA_Graph_y_para3_view)
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Cbx_ANA_Graph_y_para3_grid)
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Btn_ANA_Graph_y_para3_color)
        Me.Gbx_ANA_Graph_para3.Controls.Add(Me.Cbx_ANA_Graph_y_para3_scale)
        Me.Gbx_ANA_Graph_para3.Name = "Gbx_ANA_Graph_para3"
        Me.Gbx_ANA_Graph_para3.TabStop = False
        '
        'Cbx_ANA_Graph_y_para3_view
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para3_view, "Cbx_ANA_Graph_y_para3_view")
        Me.Cbx_ANA_Graph_y_para3_view.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para3_view.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para3_view.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para3_view.Items"), resources.GetString("Cbx_ANA_Graph_y_para3_view.Items1")})
        Me.Cbx_ANA_Graph_y_para3_view.Name = "Cbx_ANA_Graph_y_para3_view"
        '
        'Lbl_ANA_Graph_y_para3_grid
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para3_grid, "Lbl_ANA_Graph_y_para3_grid")
        Me.Lbl_ANA_Graph_y_para3_grid.Name = "Lbl_ANA_Graph_y_para3_grid"
        '
        'Lbl_ANA_Graph_y_para3_scale
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para3_scale, "Lbl_ANA_Graph_y_para3_scale")
        Me.Lbl_ANA_Graph_y_para3_scale.Name = "Lbl_ANA_Graph_y_para3_scale"
        '
        'Lbl_ANA_Graph_y_para3_color
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para3_color, "Lbl_ANA_Graph_y_para3_color")
        Me.Lbl_ANA_Graph_y_para3_color.Name = "Lbl_ANA_Graph_y_para3_color"
        '
        'Lbl_ANA_Graph_y_para3_view
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para3_view, "Lbl_ANA_Graph_y_para3_view")
        Me.Lbl_ANA_Graph_y_para3_view.Name = "Lbl_ANA_Graph_y_para3_view"
        '
        'Cbx_ANA_Graph_y_para3_grid
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para3_grid, "Cbx_ANA_Graph_y_para3_grid")
        Me.Cbx_ANA_Graph_y_para3_grid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para3_grid.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para3_grid.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para3_grid.Items"), resources.GetString("Cbx_ANA_Graph_y_para3_grid.Items1")})
        Me.Cbx_ANA_Graph_y_para3_grid.Name = "Cbx_ANA_Graph_y_para3_grid"
        '
        'Btn_ANA_Graph_y_para3_color
        '
        resources.ApplyResources(Me.Btn_ANA_Graph_y_para3_color, "Btn_ANA_Graph_y_para3_color")
        Me.Btn_ANA_Graph_y_para3_color.Name = "Btn_ANA_Graph_y_para3_color"
        Me.Btn_ANA_Graph_y_para3_color.UseVisualStyleBackColor = True
        '
        'Cbx_ANA_Graph_y_para3_scale
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para3_scale, "Cbx_ANA_Graph_y_para3_scale")
        Me.Cbx_ANA_Graph_y_para3_scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para3_scale.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para3_scale.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para3_scale.Items"), resources.GetString("Cbx_ANA_Graph_y_para3_scale.Items1")})
        Me.Cbx_ANA_Graph_y_para3_scale.Name = "Cbx_ANA_Graph_y_para3_scale"
        '
        'Gbx_ANA_Graph_para2
        '
        resources.ApplyResources(Me.Gbx_ANA_Graph_para2, "Gbx_ANA_Graph_para2")
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Cbx_ANA_Graph_y_para2_view)
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Lbl_ANA_Graph_y_para2_grid)
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Lbl_ANA_Graph_y_para2_scale)
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Lbl_ANA_Graph_y_para2_color)
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Lbl_ANA_Graph_y_para2_view)
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Cbx_ANA_Graph_y_para2_grid)
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Btn_ANA_Graph_y_para2_color)
        Me.Gbx_ANA_Graph_para2.Controls.Add(Me.Cbx_ANA_Graph_y_para2_scale)
        Me.Gbx_ANA_Graph_para2.Name = "Gbx_ANA_Graph_para2"
        Me.Gbx_ANA_Graph_para2.TabStop = False
        '
        'Cbx_ANA_Graph_y_para2_view
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para2_view, "Cbx_ANA_Graph_y_para2_view")
        Me.Cbx_ANA_Graph_y_para2_view.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para2_view.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para2_view.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para2_view.Items"), resources.GetString("Cbx_ANA_Graph_y_para2_view.Items1")})
        Me.Cbx_ANA_Graph_y_para2_view.Name = "Cbx_ANA_Graph_y_para2_view"
        '
        'Lbl_ANA_Graph_y_para2_grid
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para2_grid, "Lbl_ANA_Graph_y_para2_grid")
        Me.Lbl_ANA_Graph_y_para2_grid.Name = "Lbl_ANA_Graph_y_para2_grid"
        '
        'Lbl_ANA_Graph_y_para2_scale
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para2_scale, "Lbl_ANA_Graph_y_para2_scale")
        Me.Lbl_ANA_Graph_y_para2_scale.Name = "Lbl_ANA_Graph_y_para2_scale"
        '
        'Lbl_ANA_Graph_y_para2_color
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para2_color, "Lbl_ANA_Graph_y_para2_color")
        Me.Lbl_ANA_Graph_y_para2_color.Name = "Lbl_ANA_Graph_y_para2_color"
        '
        'Lbl_ANA_Graph_y_para2_view
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para2_view, "Lbl_ANA_Graph_y_para2_view")
        Me.Lbl_ANA_Graph_y_para2_view.Name = "Lbl_ANA_Graph_y_para2_view"
        '
        'Cbx_ANA_Graph_y_para2_grid
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para2_grid, "Cbx_ANA_Graph_y_para2_grid")
        Me.Cbx_ANA_Graph_y_para2_grid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para2_grid.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para2_grid.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para2_grid.Items"), resources.GetString("Cbx_ANA_Graph_y_para2_grid.Items1")})
        Me.Cbx_ANA_Graph_y_para2_grid.Name = "Cbx_ANA_Graph_y_para2_grid"
        '
        'Btn_ANA_Graph_y_para2_color
        '
        resources.ApplyResources(Me.Btn_ANA_Graph_y_para2_color, "Btn_ANA_Graph_y_para2_color")
        Me.Btn_ANA_Graph_y_para2_color.Name = "Btn_ANA_Graph_y_para2_color"
        Me.Btn_ANA_Graph_y_para2_color.UseVisualStyleBackColor = True
        '
        'Cbx_ANA_Graph_y_para2_scale
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para2_scale, "Cbx_ANA_Graph_y_para2_scale")
        Me.Cbx_ANA_Graph_y_para2_scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para2_scale.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para2_scale.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para2_scale.Items"), resources.GetString("Cbx_ANA_Graph_y_para2_scale.Items1")})
        Me.Cbx_ANA_Graph_y_para2_scale.Name = "Cbx_ANA_Graph_y_para2_scale"
        '
        'Gbx_ANA_Graph_para1
        '
        resources.ApplyResources(Me.Gbx_ANA_Graph_para1, "Gbx_ANA_Graph_para1")
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Cbx_ANA_Graph_y_para1_view)
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Lbl_ANA_Graph_y_para1_grid)
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Lbl_ANA_Graph_y_para1_scale)
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Lbl_ANA_Graph_y_para1_color)
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Lbl_ANA_Graph_y_para1_view)
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Cbx_ANA_Graph_y_para1_grid)
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Btn_ANA_Graph_y_para1_color)
        Me.Gbx_ANA_Graph_para1.Controls.Add(Me.Cbx_ANA_Graph_y_para1_scale)
        Me.Gbx_ANA_Graph_para1.Name = "Gbx_ANA_Graph_para1"
        Me.Gbx_ANA_Graph_para1.TabStop = False
        '
        'Cbx_ANA_Graph_y_para1_view
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para1_view, "Cbx_ANA_Graph_y_para1_view")
        Me.Cbx_ANA_Graph_y_para1_view.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para1_view.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para1_view.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para1_view.Items"), resources.GetString("Cbx_ANA_Graph_y_para1_view.Items1")})
        Me.Cbx_ANA_Graph_y_para1_view.Name = "Cbx_ANA_Graph_y_para1_view"
        '
        'Lbl_ANA_Graph_y_para1_grid
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para1_grid, "Lbl_ANA_Graph_y_para1_grid")
        Me.Lbl_ANA_Graph_y_para1_grid.Name = "Lbl_ANA_Graph_y_para1_grid"
        '
        'Lbl_ANA_Graph_y_para1_scale
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para1_scale, "Lbl_ANA_Graph_y_para1_scale")
        Me.Lbl_ANA_Graph_y_para1_scale.Name = "Lbl_ANA_Graph_y_para1_scale"
        '
        'Lbl_ANA_Graph_y_para1_color
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para1_color, "Lbl_ANA_Graph_y_para1_color")
        Me.Lbl_ANA_Graph_y_para1_color.Name = "Lbl_ANA_Graph_y_para1_color"
        '
        'Lbl_ANA_Graph_y_para1_view
        '
        resources.ApplyResources(Me.Lbl_ANA_Graph_y_para1_view, "Lbl_ANA_Graph_y_para1_view")
        Me.Lbl_ANA_Graph_y_para1_view.Name = "Lbl_ANA_Graph_y_para1_view"
        '
        'Cbx_ANA_Graph_y_para1_grid
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para1_grid, "Cbx_ANA_Graph_y_para1_grid")
        Me.Cbx_ANA_Graph_y_para1_grid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para1_grid.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para1_grid.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para1_grid.Items"), resources.GetString("Cbx_ANA_Graph_y_para1_grid.Items1")})
        Me.Cbx_ANA_Graph_y_para1_grid.Name = "Cbx_ANA_Graph_y_para1_grid"
        '
        'Btn_ANA_Graph_y_para1_color
        '
        resources.ApplyResources(Me.Btn_ANA_Graph_y_para1_color, "Btn_ANA_Graph_y_para1_color")
        Me.Btn_ANA_Graph_y_para1_color.Name = "Btn_ANA_Graph_y_para1_color"
        Me.Btn_ANA_Graph_y_para1_color.UseVisualStyleBackColor = True
        '
        'Cbx_ANA_Graph_y_para1_scale
        '
        resources.ApplyResources(Me.Cbx_ANA_Graph_y_para1_scale, "Cbx_ANA_Graph_y_para1_scale")
        Me.Cbx_ANA_Graph_y_para1_scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_ANA_Graph_y_para1_scale.FormattingEnabled = True
        Me.Cbx_ANA_Graph_y_para1_scale.Items.AddRange(New Object() {resources.GetString("Cbx_ANA_Graph_y_para1_scale.Items"), resources.GetString("Cbx_ANA_Graph_y_para1_scale.Items1")})
        Me.Cbx_ANA_Graph_y_para1_scale.Name = "Cbx_ANA_Graph_y_para1_scale"
        '
        'Btn_ANA_set_reset
        '
        resources.ApplyResources(Me.Btn_ANA_set_reset, "Btn_ANA_set_reset")
        Me.Btn_ANA_set_reset.Name = "Btn_ANA_set_reset"
        Me.Btn_ANA_set_reset.UseVisualStyleBackColor = True
        '
        'Form_Analyzer_Graph
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_ANA_set_reset)
        Me.Controls.Add(Me.Gbx_ANA_Graph_y)
        Me.Controls.Add(Me.Gbx_ANA_Graph_x)
        Me.Controls.Add(Me.Btn_ANA_set_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Analyzer_Graph"
        Me.ShowInTaskbar = False
        Me.Gbx_ANA_Graph_x.ResumeLayout(False)
        Me.Gbx_ANA_Graph_x.PerformLayout()
        Me.Gbx_ANA_Graph_y.ResumeLayout(False)
        Me.Gbx_ANA_Graph_para4.ResumeLayout(False)
        Me.Gbx_ANA_Graph_para4.PerformLayout()
        Me.Gbx_ANA_Graph_para3.ResumeLayout(False)
        Me.Gbx_ANA_Graph_para3.PerformLayout()
        Me.Gbx_ANA_Graph_para2.ResumeLayout(False)
        Me.Gbx_ANA_Graph_para2.PerformLayout()
        Me.Gbx_ANA_Graph_para1.ResumeLayout(False)
        Me.Gbx_ANA_Graph_para1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_ANA_set_OK As System.Windows.Forms.Button
    Friend WithEvents Gbx_ANA_Graph_x As System.Windows.Forms.GroupBox
    Friend WithEvents Gbx_ANA_Graph_y As System.Windows.Forms.GroupBox
    Friend WithEvents Gbx_ANA_Graph_para1 As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_ANA_Graph_x_scale As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Graph_x_scale As System.Windows.Forms.Label
    Friend WithEvents Btn_ANA_Graph_y_para1_color As System.Windows.Forms.Button
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents Cbx_ANA_Graph_y_para1_scale As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Graph_y_para1_scale As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para1_color As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Graph_y_para1_grid As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Graph_y_para1_grid As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Graph_y_para1_view As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Graph_y_para1_view As System.Windows.Forms.Label
    Friend WithEvents Gbx_ANA_Graph_para2 As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_ANA_Graph_y_para2_view As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Graph_y_para2_grid As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para2_scale As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para2_color As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para2_view As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Graph_y_para2_grid As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_ANA_Graph_y_para2_color As System.Windows.Forms.Button
    Friend WithEvents Cbx_ANA_Graph_y_para2_scale As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_ANA_set_reset As System.Windows.Forms.Button
    Friend WithEvents Gbx_ANA_Graph_para4 As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_ANA_Graph_y_para4_view As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Graph_y_para4_grid As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para4_scale As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para4_color As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para4_view As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Graph_y_para4_grid As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_ANA_Graph_y_para4_color As System.Windows.Forms.Button
    Friend WithEvents Cbx_ANA_Graph_y_para4_scale As System.Windows.Forms.ComboBox
    Friend WithEvents Gbx_ANA_Graph_para3 As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_ANA_Graph_y_para3_view As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ANA_Graph_y_para3_grid As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para3_scale As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para3_color As System.Windows.Forms.Label
    Friend WithEvents Lbl_ANA_Graph_y_para3_view As System.Windows.Forms.Label
    Friend WithEvents Cbx_ANA_Graph_y_para3_grid As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_ANA_Graph_y_para3_color As System.Windows.Forms.Button
    Friend WithEvents Cbx_ANA_Graph_y_para3_scale As System.Windows.Forms.ComboBox
End Class
