<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Comm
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
        Me.Tbx_Command = New System.Windows.Forms.TextBox()
        Me.Tbx_Reply = New System.Windows.Forms.TextBox()
        Me.Btn_Send = New System.Windows.Forms.Button()
        Me.Btn_Exit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "Command"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Text = "Reply"
        '
        'Tbx_Command
        '
        Me.Tbx_Command.Location = New System.Drawing.Point(88, 12)
        Me.Tbx_Command.Size = New System.Drawing.Size(300, 20)
        Me.Tbx_Command.TabIndex = 0
        '
        'Tbx_Reply
        '
        Me.Tbx_Reply.Location = New System.Drawing.Point(88, 44)
        Me.Tbx_Reply.ReadOnly = True
        Me.Tbx_Reply.Size = New System.Drawing.Size(386, 20)
        Me.Tbx_Reply.TabIndex = 2
        '
        'Btn_Send
        '
        Me.Btn_Send.Location = New System.Drawing.Point(394, 8)
        Me.Btn_Send.Size = New System.Drawing.Size(80, 28)
        Me.Btn_Send.TabIndex = 1
        Me.Btn_Send.Text = "Send"
        '
        'Btn_Exit
        '
        Me.Btn_Exit.Location = New System.Drawing.Point(394, 76)
        Me.Btn_Exit.Size = New System.Drawing.Size(80, 28)
        Me.Btn_Exit.TabIndex = 3
        Me.Btn_Exit.Text = "Exit"
        '
        'Form_Comm
        '
        Me.AcceptButton = Me.Btn_Send
        Me.ClientSize = New System.Drawing.Size(486, 116)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Tbx_Command)
        Me.Controls.Add(Me.Tbx_Reply)
        Me.Controls.Add(Me.Btn_Send)
        Me.Controls.Add(Me.Btn_Exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Comm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send arbitrary command"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tbx_Command As System.Windows.Forms.TextBox
    Friend WithEvents Tbx_Reply As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Send As System.Windows.Forms.Button
    Friend WithEvents Btn_Exit As System.Windows.Forms.Button
End Class
