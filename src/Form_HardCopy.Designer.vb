<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_HardCopy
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_HardCopy))
        Me.Pgb = New System.Windows.Forms.ProgressBar()
        Me.Gbx_image = New System.Windows.Forms.GroupBox()
        Me.Rbtn_mono = New System.Windows.Forms.RadioButton()
        Me.Rbtn_color = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Rbtn_posi = New System.Windows.Forms.RadioButton()
        Me.Rbtn_nega = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Btn_date = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Tbx_filename = New System.Windows.Forms.TextBox()
        Me.Gbx_socket = New System.Windows.Forms.GroupBox()
        Me.Cbx_comport = New System.Windows.Forms.ComboBox()
        Me.Btn_get = New System.Windows.Forms.Button()
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.Btn_HardCopy_Exit = New System.Windows.Forms.Button()
        Me.SaveFileDialog_HC = New System.Windows.Forms.SaveFileDialog()
        Me.Gbx_image.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Gbx_socket.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pgb
        '
        resources.ApplyResources(Me.Pgb, "Pgb")
        Me.Pgb.Name = "Pgb"
        '
        'Gbx_image
        '
        Me.Gbx_image.Controls.Add(Me.Rbtn_mono)
        Me.Gbx_image.Controls.Add(Me.Rbtn_color)
        Me.Gbx_image.Controls.Add(Me.TabControl1)
        Me.Gbx_image.Controls.Add(Me.Btn_date)
        Me.Gbx_image.Controls.Add(Me.Label3)
        Me.Gbx_image.Controls.Add(Me.Label4)
        Me.Gbx_image.Controls.Add(Me.Tbx_filename)
        resources.ApplyResources(Me.Gbx_image, "Gbx_image")
        Me.Gbx_image.Name = "Gbx_image"
        Me.Gbx_image.TabStop = False
        '
        'Rbtn_mono
        '
        resources.ApplyResources(Me.Rbtn_mono, "Rbtn_mono")
        Me.Rbtn_mono.Name = "Rbtn_mono"
        Me.Rbtn_mono.TabStop = True
        Me.Rbtn_mono.UseVisualStyleBackColor = True
        '
        'Rbtn_color
        '
        resources.ApplyResources(Me.Rbtn_color, "Rbtn_color")
        Me.Rbtn_color.Checked = True
        Me.Rbtn_color.Name = "Rbtn_color"
        Me.Rbtn_color.TabStop = True
        Me.Rbtn_color.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Rbtn_posi)
        Me.TabPage1.Controls.Add(Me.Rbtn_nega)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Rbtn_posi
        '
        resources.ApplyResources(Me.Rbtn_posi, "Rbtn_posi")
        Me.Rbtn_posi.Name = "Rbtn_posi"
        Me.Rbtn_posi.TabStop = True
        Me.Rbtn_posi.UseVisualStyleBackColor = True
        '
        'Rbtn_nega
        '
        resources.ApplyResources(Me.Rbtn_nega, "Rbtn_nega")
        Me.Rbtn_nega.Checked = True
        Me.Rbtn_nega.Name = "Rbtn_nega"
        Me.Rbtn_nega.TabStop = True
        Me.Rbtn_nega.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Btn_date
        '
        resources.ApplyResources(Me.Btn_date, "Btn_date")
        Me.Btn_date.Name = "Btn_date"
        Me.Btn_date.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Tbx_filename
        '
        resources.ApplyResources(Me.Tbx_filename, "Tbx_filename")
        Me.Tbx_filename.Name = "Tbx_filename"
        '
        'Gbx_socket
        '
        Me.Gbx_socket.Controls.Add(Me.Cbx_comport)
        resources.ApplyResources(Me.Gbx_socket, "Gbx_socket")
        Me.Gbx_socket.Name = "Gbx_socket"
        Me.Gbx_socket.TabStop = False
        '
        'Cbx_comport
        '
        Me.Cbx_comport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Cbx_comport, "Cbx_comport")
        Me.Cbx_comport.FormattingEnabled = True
        Me.Cbx_comport.Name = "Cbx_comport"
        '
        'Btn_get
        '
        resources.ApplyResources(Me.Btn_get, "Btn_get")
        Me.Btn_get.Name = "Btn_get"
        Me.Btn_get.UseVisualStyleBackColor = True
        '
        'Btn_HardCopy_Exit
        '
        resources.ApplyResources(Me.Btn_HardCopy_Exit, "Btn_HardCopy_Exit")
        Me.Btn_HardCopy_Exit.Name = "Btn_HardCopy_Exit"
        Me.Btn_HardCopy_Exit.UseVisualStyleBackColor = True
        '
        'Form_HardCopy
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_HardCopy_Exit)
        Me.Controls.Add(Me.Pgb)
        Me.Controls.Add(Me.Gbx_image)
        Me.Controls.Add(Me.Gbx_socket)
        Me.Controls.Add(Me.Btn_get)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_HardCopy"
        Me.Gbx_image.ResumeLayout(False)
        Me.Gbx_image.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Gbx_socket.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pgb As System.Windows.Forms.ProgressBar
    Friend WithEvents Gbx_image As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Rbtn_posi As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_nega As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_date As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tbx_filename As System.Windows.Forms.TextBox
    Friend WithEvents Gbx_socket As System.Windows.Forms.GroupBox
    Friend WithEvents Cbx_comport As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_get As System.Windows.Forms.Button
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents Btn_HardCopy_Exit As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog_HC As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Rbtn_mono As System.Windows.Forms.RadioButton
    Friend WithEvents Rbtn_color As System.Windows.Forms.RadioButton
End Class
