''' <summary>
''' Shows the application's name and version.
''' </summary>
Public Class Form_Version

    Private Sub Form_Version_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The icon is always ANA here, whatever the connected model.
        Me.Icon = My.Resources.ANA
        Lbl_AppName.Text = My.Resources.AppName
        ' The text shows the assembly version that My.Application.Info reports.
        Lbl_Version.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click

        Me.Close()
    End Sub
End Class
