''' <summary>
''' Options: application language, and the decimal symbol and separator used for CSV output. OK
''' stores them in My.Settings; Cancel leaves them as they were. Form_Main re-applies the language.
''' </summary>
Public Class Form_Option

    Private Sub Form_Option_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.ANA

        ' An unknown language name shows as AUTO.
        Cbx_Language.SelectedIndex = Math.Max(0, Cbx_Language.Items.IndexOf(My.Settings.Language))
        Cbx_DecimalSymbol.SelectedIndex = My.Settings.DecimalSymbol
        Cbx_Separator.SelectedIndex = My.Settings.Separator
    End Sub

    Private Sub Btn_OK_Click(sender As Object, e As EventArgs) Handles Btn_OK.Click

        My.Settings.Language = Cbx_Language.Text
        My.Settings.DecimalSymbol = Cbx_DecimalSymbol.SelectedIndex
        My.Settings.Separator = Cbx_Separator.SelectedIndex
        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(sender As Object, e As EventArgs) Handles Btn_Cancel.Click

        Me.Close()
    End Sub
End Class
