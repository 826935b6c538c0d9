<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Option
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
        Me.Cbx_Language = New System.Windows.Forms.ComboBox()
        Me.Cbx_DecimalSymbol = New System.Windows.Forms.ComboBox()
        Me.Cbx_Separator = New System.Windows.Forms.ComboBox()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Language"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Decimal symbol"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Separator"
        '
        'Cbx_Language
        '
        Me.Cbx_Language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Language.Items.AddRange(New Object() {"AUTO", "ja-JP", "en-US"})
        Me.Cbx_Language.Location = New System.Drawing.Point(128, 12)
        Me.Cbx_Language.Size = New System.Drawing.Size(140, 21)
        Me.Cbx_Language.TabIndex = 0
        '
        'Cbx_DecimalSymbol
        '
        Me.Cbx_DecimalSymbol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_DecimalSymbol.Items.AddRange(New Object() {"Period (.)", "Comma (,)"})
        Me.Cbx_DecimalSymbol.Location = New System.Drawing.Point(128, 42)
        Me.Cbx_DecimalSymbol.Size = New System.Drawing.Size(140, 21)
        Me.Cbx_DecimalSymbol.TabIndex = 1
        '
        'Cbx_Separator
        '
        Me.Cbx_Separator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbx_Separator.Items.AddRange(New Object() {"Comma (,)", "Semicolon (;)"})
        Me.Cbx_Separator.Location = New System.Drawing.Point(128, 72)
        Me.Cbx_Separator.Size = New System.Drawing.Size(140, 21)
        Me.Cbx_Separator.TabIndex = 2
        '
        'Btn_OK
        '
        Me.Btn_OK.Location = New System.Drawing.Point(62, 110)
        Me.Btn_OK.Size = New System.Drawing.Size(80, 28)
        Me.Btn_OK.TabIndex = 3
        Me.Btn_OK.Text = "OK"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Location = New System.Drawing.Point(152, 110)
        Me.Btn_Cancel.Size = New System.Drawing.Size(80, 28)
        Me.Btn_Cancel.TabIndex = 4
        Me.Btn_Cancel.Text = "Cancel"
        '
        'Form_Option
        '
        Me.AcceptButton = Me.Btn_OK
        Me.CancelButton = Me.Btn_Cancel
        Me.ClientSize = New System.Drawing.Size(284, 152)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Cbx_Language)
        Me.Controls.Add(Me.Cbx_DecimalSymbol)
        Me.Controls.Add(Me.Cbx_Separator)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Option"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Cbx_Language As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_DecimalSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents Cbx_Separator As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
End Class
