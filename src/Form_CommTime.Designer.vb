<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_CommTime
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tbx_Command = New System.Windows.Forms.TextBox()
        Me.Nud_Count = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Start = New System.Windows.Forms.Button()
        Me.Btn_Stop = New System.Windows.Forms.Button()
        Me.Tbx_Done = New System.Windows.Forms.TextBox()
        Me.Tbx_Total = New System.Windows.Forms.TextBox()
        Me.Tbx_Average = New System.Windows.Forms.TextBox()
        Me.Btn_Exit = New System.Windows.Forms.Button()
        CType(Me.Nud_Count, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "Command"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Text = "Count"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 90)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Text = "Done"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 120)
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Text = "Total (ms)"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 150)
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.Text = "Average (ms)"
        '
        'Tbx_Command
        '
        Me.Tbx_Command.Location = New System.Drawing.Point(108, 12)
        Me.Tbx_Command.Size = New System.Drawing.Size(160, 20)
        Me.Tbx_Command.TabIndex = 0
        Me.Tbx_Command.Text = "*IDN?"
        '
        'Nud_Count
        '
        Me.Nud_Count.Location = New System.Drawing.Point(108, 42)
        Me.Nud_Count.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Nud_Count.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Count.Size = New System.Drawing.Size(100, 20)
        Me.Nud_Count.TabIndex = 1
        Me.Nud_Count.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Btn_Start
        '
        Me.Btn_Start.Location = New System.Drawing.Point(284, 8)
        Me.Btn_Start.Size = New System.Drawing.Size(80, 28)
        Me.Btn_Start.TabIndex = 2
        Me.Btn_Start.Text = "Start"
        '
        'Btn_Stop
        '
        Me.Btn_Stop.Location = New System.Drawing.Point(284, 40)
        Me.Btn_Stop.Size = New System.Drawing.Size(80, 28)
        Me.Btn_Stop.TabIndex = 3
        Me.Btn_Stop.Text = "Stop"
        '
        'Tbx_Done
        '
        Me.Tbx_Done.Location = New System.Drawing.Point(108, 87)
        Me.Tbx_Done.ReadOnly = True
        Me.Tbx_Done.Size = New System.Drawing.Size(100, 20)
        Me.Tbx_Done.TabIndex = 5
        '
        'Tbx_Total
        '
        Me.Tbx_Total.Location = New System.Drawing.Point(108, 117)
        Me.Tbx_Total.ReadOnly = True
        Me.Tbx_Total.Size = New System.Drawing.Size(100, 20)
        Me.Tbx_Total.TabIndex = 6
        '
        'Tbx_Average
        '
        Me.Tbx_Average.Location = New System.Drawing.Point(108, 147)
        Me.Tbx_Average.ReadOnly = True
        Me.Tbx_Average.Size = New System.Drawing.Size(100, 20)
        Me.Tbx_Average.TabIndex = 7
        '
        'Btn_Exit
        '
        Me.Btn_Exit.Location = New System.Drawing.Point(284, 144)
        Me.Btn_Exit.Size = New System.Drawing.Size(80, 28)
        Me.Btn_Exit.TabIndex = 4
        Me.Btn_Exit.Text = "Exit"
        '
        'Form_CommTime
        '
        Me.Text = "Communication time test"
        Me.ClientSize = New System.Drawing.Size(376, 184)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Tbx_Command)
        Me.Controls.Add(Me.Nud_Count)
        Me.Controls.Add(Me.Btn_Start)
        Me.Controls.Add(Me.Btn_Stop)
        Me.Controls.Add(Me.Tbx_Done)
        Me.Controls.Add(Me.Tbx_Total)
        Me.Controls.Add(Me.Tbx_Average)
        Me.Controls.Add(Me.Btn_Exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form_CommTime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.Nud_Count, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tbx_Command As System.Windows.Forms.TextBox
    Friend WithEvents Nud_Count As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_Start As System.Windows.Forms.Button
    Friend WithEvents Btn_Stop As System.Windows.Forms.Button
    Friend WithEvents Tbx_Done As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_Total As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_Average As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Exit As System.Windows.Forms.Button
End Class
