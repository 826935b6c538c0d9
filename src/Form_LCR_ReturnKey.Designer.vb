<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_LCR_ReturnKey
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_LCR_ReturnKey))
        Me.Rbtn_LCR_excel = New System.Windows.Forms.RadioButton()
        Me.Gbx_LCR_output = New System.Windows.Forms.GroupBox()
        Me.Rbtn_LCR_csv = New System.Windows.Forms.RadioButton()
        Me.Rbtn_LCR_excelnew = New System.Windows.Forms.RadioButton()
        Me.Cbx_LCR_moni = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Btn_LCR_measstop = New System.Windows.Forms.Button()
        Me.Btn_LCR_measstart = New System.Windows.Forms.Button()
        Me.Btn_LCR_meascancel = New System.Windows.Forms.Button()
        Me.Gbx_LCR_save = New System.Windows.Forms.GroupBox()
        Me.Cbx_LCR_set = New System.Windows.Forms.CheckBox()
        Me.LCR_Rbtn_ext = New System.Windows.Forms.RadioButton()
        Me.LCR_Rbtn_int = New System.Windows.Forms.RadioButton()
        Me.Btn_LCR_meas = New System.Windows.Forms.Button()
        Me.Gbx_LCR_output.SuspendLayout()
        Me.Gbx_LCR_save.SuspendLayout()
        Me.SuspendLayout()
        '
        'Rbtn_LCR_excel
        '
        resources.ApplyResources(Me.Rbtn_LCR_excel, "Rbtn_LCR_excel")
        Me.Rbtn_LCR_excel.Name = "Rbtn_LCR_excel"
        Me.Rbtn_LCR_excel.UseVisualStyleBackColor = True
        '
        'Gbx_LCR_output
        '
        Me.Gbx_LCR_output.Controls.Add(Me.Rbtn_LCR_csv)
        Me.Gbx_LCR_output.Controls.Add(Me.Rbtn_LCR_excel)
        Me.Gbx_LCR_output.Controls.Add(Me.Rbtn_LCR_excelnew)
        resources.ApplyResources(Me.Gbx_LCR_output, "Gbx_LCR_output")
        Me.Gbx_LCR_output.Name = "Gbx_LCR_output"
        Me.Gbx_LCR_output.TabStop = False
        '
        'Rbtn_LCR_csv
        '
        resources.ApplyResources(Me.Rbtn_LCR_csv, "Rbtn_LCR_csv")
        Me.Rbtn_LCR_csv.Checked = True
        Me.Rbtn_LCR_csv.Name = "Rbtn_LCR_csv"
        Me.Rbtn_LCR_csv.TabStop = True
        Me.Rbtn_LCR_csv.UseVisualStyleBackColor = True
        '
        'Rbtn_LCR_excelnew
        '
        resources.ApplyResources(Me.Rbtn_LCR_excelnew, "Rbtn_LCR_excelnew")
        Me.Rbtn_LCR_excelnew.Name = "Rbtn_LCR_excelnew"
        Me.Rbtn_LCR_excelnew.UseVisualStyleBackColor = True
        '
        'Cbx_LCR_moni
        '
        resources.ApplyResources(Me.Cbx_LCR_moni, "Cbx_LCR_moni")
        Me.Cbx_LCR_moni.Name = "Cbx_LCR_moni"
        Me.Cbx_LCR_moni.UseVisualStyleBackColor = True
        '
        'SaveFileDialog
        '
        resources.ApplyResources(Me.SaveFileDialog, "SaveFileDialog")
        '
        'Btn_LCR_measstop
        '
        resources.ApplyResources(Me.Btn_LCR_measstop, "Btn_LCR_measstop")
        Me.Btn_LCR_measstop.Name = "Btn_LCR_measstop"
        Me.Btn_LCR_measstop.UseVisualStyleBackColor = True
        '
        'Btn_LCR_measstart
        '
        resources.ApplyResources(Me.Btn_LCR_measstart, "Btn_LCR_measstart")
        Me.Btn_LCR_measstart.Name = "Btn_LCR_measstart"
        Me.Btn_LCR_measstart.UseVisualStyleBackColor = True
        '
        'Btn_LCR_meascancel
        '
        resources.ApplyResources(Me.Btn_LCR_meascancel, "Btn_LCR_meascancel")
        Me.Btn_LCR_meascancel.Name = "Btn_LCR_meascancel"
        Me.Btn_LCR_meascancel.UseVisualStyleBackColor = True
        '
        'Gbx_LCR_save
        '
        Me.Gbx_LCR_save.Controls.Add(Me.Cbx_LCR_set)
        Me.Gbx_LCR_save.Controls.Add(Me.LCR_Rbtn_ext)
        Me.Gbx_LCR_save.Controls.Add(Me.LCR_Rbtn_int)
        Me.Gbx_LCR_save.Controls.Add(Me.Cbx_LCR_moni)
        resources.ApplyResources(Me.Gbx_LCR_save, "Gbx_LCR_save")
        Me.Gbx_LCR_save.Name = "Gbx_LCR_save"
        Me.Gbx_LCR_save.TabStop = False
        '
        'Cbx_LCR_set
        '
        resources.ApplyResources(Me.Cbx_LCR_set, "Cbx_LCR_set")
        Me.Cbx_LCR_set.Name = "Cbx_LCR_set"
        Me.Cbx_LCR_set.UseVisualStyleBackColor = True
        '
        'LCR_Rbtn_ext
        '
        resources.ApplyResources(Me.LCR_Rbtn_ext, "LCR_Rbtn_ext")
        Me.LCR_Rbtn_ext.Checked = True
        Me.LCR_Rbtn_ext.Name = "LCR_Rbtn_ext"
        Me.LCR_Rbtn_ext.TabStop = True
        Me.LCR_Rbtn_ext.UseVisualStyleBackColor = True
        '
        'LCR_Rbtn_int
        '
        resources.ApplyResources(Me.LCR_Rbtn_int, "LCR_Rbtn_int")
        Me.LCR_Rbtn_int.Name = "LCR_Rbtn_int"
        Me.LCR_Rbtn_int.UseVisualStyleBackColor = True
        '
        'Btn_LCR_meas
        '
        resources.ApplyResources(Me.Btn_LCR_meas, "Btn_LCR_meas")
        Me.Btn_LCR_meas.Name = "Btn_LCR_meas"
        Me.Btn_LCR_meas.UseVisualStyleBackColor = True
        '
        'Form_LCR_ReturnKey
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_LCR_meas)
        Me.Controls.Add(Me.Gbx_LCR_output)
        Me.Controls.Add(Me.Btn_LCR_measstop)
        Me.Controls.Add(Me.Btn_LCR_measstart)
        Me.Controls.Add(Me.Btn_LCR_meascancel)
        Me.Controls.Add(Me.Gbx_LCR_save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_LCR_ReturnKey"
        Me.Gbx_LCR_output.ResumeLayout(False)
        Me.Gbx_LCR_output.PerformLayout()
        Me.Gbx_LCR_save.ResumeLayout(False)
        Me.Gbx_LCR_save.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Rbtn_LCR_excel As System.Windows.Forms.RadioButton
    Friend WithEvents Gbx_LCR_output As System.Windows.Forms.GroupBox
    Friend WithEvents Rbtn_LCR_csv As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_LCR_excelnew As System.Windows.Forms.RadioButton
    Friend WithEvents Cbx_LCR_moni As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Btn_LCR_measstop As System.Windows.Forms.Button
    Friend WithEvents Btn_LCR_measstart As System.Windows.Forms.Button
    Friend WithEvents Btn_LCR_meascancel As System.Windows.Forms.Button
    Friend WithEvents Gbx_LCR_save As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_LCR_meas As System.Windows.Forms.Button
    Friend WithEvents LCR_Rbtn_ext As System.Windows.Forms.RadioButton
    Friend WithEvents LCR_Rbtn_int As System.Windows.Forms.RadioButton
    Friend WithEvents Cbx_LCR_set As System.Windows.Forms.CheckBox
End Class
