<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Accur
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

    'Windows フォーム  デザイナーで必要です。 
    Private components As System.ComponentModel.IContainer

    'メモ： 以下のプロシージャは Windows フォーム デザイナーで必要です。 
    'Windows フォーム デザイナーを使用して変更できます。 。 
    'コード エディターを使って変更しないでください。 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Accur))
        Me.Gbx_Set = New System.Windows.Forms.GroupBox()
        Me.Btn_Range_Auto = New System.Windows.Forms.Button()
        Me.UD_Temp = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Cbx_DcBias = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Cbx_Cable = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cbx_Speed = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Tbx_Level = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tbx_Freq = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cbx_Para = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Cbx_Range = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cbx_Model = New System.Windows.Forms.ComboBox()
        Me.Gbx_Meas = New System.Windows.Forms.GroupBox()
        Me.Lbl_SubUnit = New System.Windows.Forms.Label()
        Me.Lbl_MainUnit = New System.Windows.Forms.Label()
        Me.Tbx_ParaSub = New System.Windows.Forms.TextBox()
        Me.Lbl_ParaSub = New System.Windows.Forms.Label()
        Me.Tbx_ParaMain = New System.Windows.Forms.TextBox()
        Me.Lbl_ParaMain = New System.Windows.Forms.Label()
        Me.Gbx_Result = New System.Windows.Forms.GroupBox()
        Me.Lbl_ParaSub2 = New System.Windows.Forms.Label()
        Me.Btn_Calc = New System.Windows.Forms.Button()
        Me.Lbl_MAXSub = New System.Windows.Forms.Label()
        Me.Lbl_MINSub = New System.Windows.Forms.Label()
        Me.Lbl_SubUnit3 = New System.Windows.Forms.Label()
        Me.Lbl_SubUnit2 = New System.Windows.Forms.Label()
        Me.Txt_SubValMax = New System.Windows.Forms.RichTextBox()
        Me.Txt_SubValMin = New System.Windows.Forms.RichTextBox()
        Me.Lbl_ParaMain2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_MainUnit3 = New System.Windows.Forms.Label()
        Me.Txt_MainPerMax = New System.Windows.Forms.RichTextBox()
        Me.Lbl_MainUnit2 = New System.Windows.Forms.Label()
        Me.Txt_MainPerMin = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Tbx_DebugSub = New System.Windows.Forms.RichTextBox()
        Me.Tbx_DebugMain = New System.Windows.Forms.RichTextBox()
        Me.Btn_Accur_Exit = New System.Windows.Forms.Button()
        Me.Gbx_Temp = New System.Windows.Forms.GroupBox()
        Me.UD_TempCoef = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.UD_TempBase = New System.Windows.Forms.NumericUpDown()
        Me.Cbx_TempAdj = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Gbx_Set.SuspendLayout()
        CType(Me.UD_Temp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gbx_Meas.SuspendLayout()
        Me.Gbx_Result.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Gbx_Temp.SuspendLayout()
        CType(Me.UD_TempCoef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UD_TempBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Gbx_Set
        '
        Me.Gbx_Set.Controls.Add(Me.Btn_Range_Auto)
        Me.Gbx_Set.Controls.Add(Me.UD_Temp)
        Me.Gbx_Set.Controls.Add(Me.Label9)
        Me.Gbx_Set.Controls.Add(Me.Cbx_DcBias)
        Me.Gbx_Set.Controls.Add(Me.Label8)
        Me.Gbx_Set.Controls.Add(Me.Cbx_Cable)
        Me.Gbx_Set.Controls.Add(Me.Label7)
        Me.Gbx_Set.Controls.Add(Me.Cbx_Speed)
        Me.Gbx_Set.Controls.Add(Me.Label6)
        Me.Gbx_Set.Controls.Add(Me.Tbx_Level)
        Me.Gbx_Set.Controls.Add(Me.Label5)
        Me.Gbx_Set.Controls.Add(Me.Tbx_Freq)
        Me.Gbx_Set.Controls.Add(Me.Label4)
        Me.Gbx_Set.Controls.Add(Me.Cbx_Para)
        Me.Gbx_Set.Controls.Add(Me.Label3)
        Me.Gbx_Set.Controls.Add(Me.Cbx_Range)
        Me.Gbx_Set.Controls.Add(Me.Label2)
        Me.Gbx_Set.Controls.Add(Me.Label1)
        Me.Gbx_Set.Controls.Add(Me.Cbx_Model)
        resources.ApplyResources(Me.Gbx_Set, "Gbx_Set")
        Me.Gbx_Set.Name = "Gbx_Set"
        Me.Gbx_Set.TabStop = False
        '
        'Btn_Range_Auto
        '
        Me.Btn_Range_Auto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Btn_Range_Auto, "Btn_Range_Auto")
        Me.Btn_Range_Auto.Name = "Btn_Range_Auto"
        Me.Btn_Range_Auto.UseVisualStyleBackColor = False
        '
        'UD_Temp
        '
        resources.ApplyResources(Me.UD_Temp, "UD_Temp")
        Me.UD_Temp.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.UD_Temp.Name = "UD_Temp"
        Me.UD_Temp.Value = New Decimal(New Integer() {23, 0, 0, 0})
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Cbx_DcBias
        '
        Me.Cbx_DcBias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_DcBias.FormattingEnabled = True
        Me.Cbx_DcBias.Items.AddRange(New Object() {resources.GetString("Cbx_DcBias.Items"), resources.GetString("Cbx_DcBias.Items1")})
        resources.ApplyResources(Me.Cbx_DcBias, "Cbx_DcBias")
        Me.Cbx_DcBias.Name = "Cbx_DcBias"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Cbx_Cable
        '
        Me.Cbx_Cable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Cable.FormattingEnabled = True
        Me.Cbx_Cable.Items.AddRange(New Object() {resources.GetString("Cbx_Cable.Items"), resources.GetString("Cbx_Cable.Items1"), resources.GetString("Cbx_Cable.Items2"), resources.GetString("Cbx_Cable.Items3")})
        resources.ApplyResources(Me.Cbx_Cable, "Cbx_Cable")
        Me.Cbx_Cable.Name = "Cbx_Cable"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Cbx_Speed
        '
        Me.Cbx_Speed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Speed.FormattingEnabled = True
        Me.Cbx_Speed.Items.AddRange(New Object() {resources.GetString("Cbx_Speed.Items"), resources.GetString("Cbx_Speed.Items1"), resources.GetString("Cbx_Speed.Items2"), resources.GetString("Cbx_Speed.Items3")})
        resources.ApplyResources(Me.Cbx_Speed, "Cbx_Speed")
        Me.Cbx_Speed.Name = "Cbx_Speed"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Tbx_Level
        '
        resources.ApplyResources(Me.Tbx_Level, "Tbx_Level")
        Me.Tbx_Level.Name = "Tbx_Level"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Tbx_Freq
        '
        resources.ApplyResources(Me.Tbx_Freq, "Tbx_Freq")
        Me.Tbx_Freq.Name = "Tbx_Freq"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Cbx_Para
        '
        Me.Cbx_Para.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Para.FormattingEnabled = True
        Me.Cbx_Para.Items.AddRange(New Object() {resources.GetString("Cbx_Para.Items"), resources.GetString("Cbx_Para.Items1"), resources.GetString("Cbx_Para.Items2"), resources.GetString("Cbx_Para.Items3"), resources.GetString("Cbx_Para.Items4"), resources.GetString("Cbx_Para.Items5")})
        resources.ApplyResources(Me.Cbx_Para, "Cbx_Para")
        Me.Cbx_Para.Name = "Cbx_Para"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Cbx_Range
        '
        Me.Cbx_Range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Range.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_Range, "Cbx_Range")
        Me.Cbx_Range.Name = "Cbx_Range"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Cbx_Model
        '
        Me.Cbx_Model.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Model.FormattingEnabled = True
        resources.ApplyResources(Me.Cbx_Model, "Cbx_Model")
        Me.Cbx_Model.Name = "Cbx_Model"
        '
        'Gbx_Meas
        '
        Me.Gbx_Meas.Controls.Add(Me.Lbl_SubUnit)
        Me.Gbx_Meas.Controls.Add(Me.Lbl_MainUnit)
        Me.Gbx_Meas.Controls.Add(Me.Tbx_ParaSub)
        Me.Gbx_Meas.Controls.Add(Me.Lbl_ParaSub)
        Me.Gbx_Meas.Controls.Add(Me.Tbx_ParaMain)
        Me.Gbx_Meas.Controls.Add(Me.Lbl_ParaMain)
        resources.ApplyResources(Me.Gbx_Meas, "Gbx_Meas")
        Me.Gbx_Meas.Name = "Gbx_Meas"
        Me.Gbx_Meas.TabStop = False
        '
        'Lbl_SubUnit
        '
        resources.ApplyResources(Me.Lbl_SubUnit, "Lbl_SubUnit")
        Me.Lbl_SubUnit.Name = "Lbl_SubUnit"
        '
        'Lbl_MainUnit
        '
        resources.ApplyResources(Me.Lbl_MainUnit, "Lbl_MainUnit")
        Me.Lbl_MainUnit.Name = "Lbl_MainUnit"
        '
        'Tbx_ParaSub
        '
        resources.ApplyResources(Me.Tbx_ParaSub, "Tbx_ParaSub")
        Me.Tbx_ParaSub.Name = "Tbx_ParaSub"
        '
        'Lbl_ParaSub
        '
        resources.ApplyResources(Me.Lbl_ParaSub, "Lbl_ParaSub")
        Me.Lbl_ParaSub.Name = "Lbl_ParaSub"
        '
        'Tbx_ParaMain
        '
        resources.ApplyResources(Me.Tbx_ParaMain, "Tbx_ParaMain")
        Me.Tbx_ParaMain.Name = "Tbx_ParaMain"
        '
        'Lbl_ParaMain
        '
        resources.ApplyResources(Me.Lbl_ParaMain, "Lbl_ParaMain")
        Me.Lbl_ParaMain.Name = "Lbl_ParaMain"
        '
        'Gbx_Result
        '
        Me.Gbx_Result.Controls.Add(Me.Lbl_ParaSub2)
        Me.Gbx_Result.Controls.Add(Me.Btn_Calc)
        Me.Gbx_Result.Controls.Add(Me.Lbl_MAXSub)
        Me.Gbx_Result.Controls.Add(Me.Lbl_MINSub)
        Me.Gbx_Result.Controls.Add(Me.Lbl_SubUnit3)
        Me.Gbx_Result.Controls.Add(Me.Lbl_SubUnit2)
        Me.Gbx_Result.Controls.Add(Me.Txt_SubValMax)
        Me.Gbx_Result.Controls.Add(Me.Txt_SubValMin)
        Me.Gbx_Result.Controls.Add(Me.Lbl_ParaMain2)
        Me.Gbx_Result.Controls.Add(Me.Label13)
        Me.Gbx_Result.Controls.Add(Me.Label12)
        Me.Gbx_Result.Controls.Add(Me.Lbl_MainUnit3)
        Me.Gbx_Result.Controls.Add(Me.Txt_MainPerMax)
        Me.Gbx_Result.Controls.Add(Me.Lbl_MainUnit2)
        Me.Gbx_Result.Controls.Add(Me.Txt_MainPerMin)
        resources.ApplyResources(Me.Gbx_Result, "Gbx_Result")
        Me.Gbx_Result.Name = "Gbx_Result"
        Me.Gbx_Result.TabStop = False
        '
        'Lbl_ParaSub2
        '
        resources.ApplyResources(Me.Lbl_ParaSub2, "Lbl_ParaSub2")
        Me.Lbl_ParaSub2.Name = "Lbl_ParaSub2"
        '
        'Btn_Calc
        '
        Me.Btn_Calc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.Btn_Calc, "Btn_Calc")
        Me.Btn_Calc.Name = "Btn_Calc"
        Me.Btn_Calc.UseVisualStyleBackColor = False
        '
        'Lbl_MAXSub
        '
        resources.ApplyResources(Me.Lbl_MAXSub, "Lbl_MAXSub")
        Me.Lbl_MAXSub.Name = "Lbl_MAXSub"
        '
        'Lbl_MINSub
        '
        resources.ApplyResources(Me.Lbl_MINSub, "Lbl_MINSub")
        Me.Lbl_MINSub.Name = "Lbl_MINSub"
        '
        'Lbl_SubUnit3
        '
        resources.ApplyResources(Me.Lbl_SubUnit3, "Lbl_SubUnit3")
        Me.Lbl_SubUnit3.Name = "Lbl_SubUnit3"
        '
        'Lbl_SubUnit2
        '
        resources.ApplyResources(Me.Lbl_SubUnit2, "Lbl_SubUnit2")
        Me.Lbl_SubUnit2.Name = "Lbl_SubUnit2"
        '
        'Txt_SubValMax
        '
        Me.Txt_SubValMax.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.Txt_SubValMax, "Txt_SubValMax")
        Me.Txt_SubValMax.ForeColor = System.Drawing.Color.Blue
        Me.Txt_SubValMax.Name = "Txt_SubValMax"
        Me.Txt_SubValMax.ReadOnly = True
        '
        'Txt_SubValMin
        '
        Me.Txt_SubValMin.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.Txt_SubValMin, "Txt_SubValMin")
        Me.Txt_SubValMin.ForeColor = System.Drawing.Color.Blue
        Me.Txt_SubValMin.Name = "Txt_SubValMin"
        Me.Txt_SubValMin.ReadOnly = True
        '
        'Lbl_ParaMain2
        '
        resources.ApplyResources(Me.Lbl_ParaMain2, "Lbl_ParaMain2")
        Me.Lbl_ParaMain2.Name = "Lbl_ParaMain2"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Lbl_MainUnit3
        '
        resources.ApplyResources(Me.Lbl_MainUnit3, "Lbl_MainUnit3")
        Me.Lbl_MainUnit3.Name = "Lbl_MainUnit3"
        '
        'Txt_MainPerMax
        '
        Me.Txt_MainPerMax.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.Txt_MainPerMax, "Txt_MainPerMax")
        Me.Txt_MainPerMax.ForeColor = System.Drawing.Color.Blue
        Me.Txt_MainPerMax.Name = "Txt_MainPerMax"
        Me.Txt_MainPerMax.ReadOnly = True
        '
        'Lbl_MainUnit2
        '
        resources.ApplyResources(Me.Lbl_MainUnit2, "Lbl_MainUnit2")
        Me.Lbl_MainUnit2.Name = "Lbl_MainUnit2"
        '
        'Txt_MainPerMin
        '
        Me.Txt_MainPerMin.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.Txt_MainPerMin, "Txt_MainPerMin")
        Me.Txt_MainPerMin.ForeColor = System.Drawing.Color.Blue
        Me.Txt_MainPerMin.Name = "Txt_MainPerMin"
        Me.Txt_MainPerMin.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Tbx_DebugSub)
        Me.GroupBox1.Controls.Add(Me.Tbx_DebugMain)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Tbx_DebugSub
        '
        Me.Tbx_DebugSub.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Tbx_DebugSub.ForeColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.Tbx_DebugSub, "Tbx_DebugSub")
        Me.Tbx_DebugSub.Name = "Tbx_DebugSub"
        Me.Tbx_DebugSub.ReadOnly = True
        '
        'Tbx_DebugMain
        '
        Me.Tbx_DebugMain.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Tbx_DebugMain.ForeColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.Tbx_DebugMain, "Tbx_DebugMain")
        Me.Tbx_DebugMain.Name = "Tbx_DebugMain"
        Me.Tbx_DebugMain.ReadOnly = True
        '
        'Btn_Accur_Exit
        '
        resources.ApplyResources(Me.Btn_Accur_Exit, "Btn_Accur_Exit")
        Me.Btn_Accur_Exit.Name = "Btn_Accur_Exit"
        Me.Btn_Accur_Exit.UseVisualStyleBackColor = True
        '
        'Gbx_Temp
        '
        Me.Gbx_Temp.Controls.Add(Me.UD_TempCoef)
        Me.Gbx_Temp.Controls.Add(Me.Label14)
        Me.Gbx_Temp.Controls.Add(Me.Label11)
        Me.Gbx_Temp.Controls.Add(Me.UD_TempBase)
        Me.Gbx_Temp.Controls.Add(Me.Cbx_TempAdj)
        Me.Gbx_Temp.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.Gbx_Temp, "Gbx_Temp")
        Me.Gbx_Temp.Name = "Gbx_Temp"
        Me.Gbx_Temp.TabStop = False
        '
        'UD_TempCoef
        '
        resources.ApplyResources(Me.UD_TempCoef, "UD_TempCoef")
        Me.UD_TempCoef.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.UD_TempCoef.Minimum = New Decimal(New Integer() {99999, 0, 0, -2147483648})
        Me.UD_TempCoef.Name = "UD_TempCoef"
        Me.UD_TempCoef.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'UD_TempBase
        '
        Me.UD_TempBase.DecimalPlaces = 1
        resources.ApplyResources(Me.UD_TempBase, "UD_TempBase")
        Me.UD_TempBase.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UD_TempBase.Maximum = New Decimal(New Integer() {999, 0, 0, 65536})
        Me.UD_TempBase.Minimum = New Decimal(New Integer() {100, 0, 0, -2147418112})
        Me.UD_TempBase.Name = "UD_TempBase"
        Me.UD_TempBase.Value = New Decimal(New Integer() {23, 0, 0, 0})
        '
        'Cbx_TempAdj
        '
        Me.Cbx_TempAdj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_TempAdj.FormattingEnabled = True
        Me.Cbx_TempAdj.Items.AddRange(New Object() {resources.GetString("Cbx_TempAdj.Items"), resources.GetString("Cbx_TempAdj.Items1")})
        resources.ApplyResources(Me.Cbx_TempAdj, "Cbx_TempAdj")
        Me.Cbx_TempAdj.Name = "Cbx_TempAdj"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Form_Accur
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Gbx_Temp)
        Me.Controls.Add(Me.Btn_Accur_Exit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Gbx_Result)
        Me.Controls.Add(Me.Gbx_Meas)
        Me.Controls.Add(Me.Gbx_Set)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Accur"
        Me.Gbx_Set.ResumeLayout(False)
        Me.Gbx_Set.PerformLayout()
        CType(Me.UD_Temp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gbx_Meas.ResumeLayout(False)
        Me.Gbx_Meas.PerformLayout()
        Me.Gbx_Result.ResumeLayout(False)
        Me.Gbx_Result.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Gbx_Temp.ResumeLayout(False)
        Me.Gbx_Temp.PerformLayout()
        CType(Me.UD_TempCoef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UD_TempBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gbx_Set As System.Windows.Forms.GroupBox
    Friend WithEvents Gbx_Meas As System.Windows.Forms.GroupBox
    Friend WithEvents Gbx_Result As System.Windows.Forms.GroupBox
    Friend WithEvents UD_Temp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Cbx_DcBias As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Cbx_Cable As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Cbx_Speed As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Tbx_Level As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tbx_Freq As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cbx_Para As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Cbx_Range As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cbx_Model As System.Windows.Forms.ComboBox
    Friend WithEvents Tbx_ParaSub As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ParaSub As System.Windows.Forms.Label
    Friend WithEvents Tbx_ParaMain As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ParaMain As System.Windows.Forms.Label
    Friend WithEvents Btn_Calc As System.Windows.Forms.Button
    Friend WithEvents Txt_MainPerMin As System.Windows.Forms.RichTextBox
    Friend WithEvents Lbl_MainUnit As System.Windows.Forms.Label
    Friend WithEvents Lbl_SubUnit As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_MainUnit3 As System.Windows.Forms.Label
    Friend WithEvents Txt_MainPerMax As System.Windows.Forms.RichTextBox
    Friend WithEvents Lbl_MainUnit2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_ParaSub2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_MAXSub As System.Windows.Forms.Label
    Friend WithEvents Lbl_MINSub As System.Windows.Forms.Label
    Friend WithEvents Lbl_SubUnit3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_SubUnit2 As System.Windows.Forms.Label
    Friend WithEvents Txt_SubValMax As System.Windows.Forms.RichTextBox
    Friend WithEvents Txt_SubValMin As System.Windows.Forms.RichTextBox
    Friend WithEvents Lbl_ParaMain2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Tbx_DebugSub As System.Windows.Forms.RichTextBox
    Friend WithEvents Tbx_DebugMain As System.Windows.Forms.RichTextBox
    Friend WithEvents Btn_Accur_Exit As System.Windows.Forms.Button
    Friend WithEvents Gbx_Temp As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_TempAdj As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents UD_TempCoef As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents UD_TempBase As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_Range_Auto As System.Windows.Forms.Button
End Class
