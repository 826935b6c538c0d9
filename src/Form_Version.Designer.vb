<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Version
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
        Me.Lbl_AppName = New System.Windows.Forms.Label()
        Me.Lbl_Version = New System.Windows.Forms.Label()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_AppName
        '
        Me.Lbl_AppName.Location = New System.Drawing.Point(12, 15)
        Me.Lbl_AppName.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_AppName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Version
        '
        Me.Lbl_Version.Location = New System.Drawing.Point(12, 40)
        Me.Lbl_Version.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_OK
        '
        Me.Btn_OK.Location = New System.Drawing.Point(122, 72)
        Me.Btn_OK.Size = New System.Drawing.Size(80, 28)
        Me.Btn_OK.TabIndex = 0
        Me.Btn_OK.Text = "OK"
        '
        'Form_Version
        '
        Me.AcceptButton = Me.Btn_OK
        Me.ClientSize = New System.Drawing.Size(324, 112)
        Me.Controls.Add(Me.Lbl_AppName)
        Me.Controls.Add(Me.Lbl_Version)
        Me.Controls.Add(Me.Btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Version"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Version"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl_AppName As System.Windows.Forms.Label
    Friend WithEvents Lbl_Version As System.Windows.Forms.Label
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
End Class
