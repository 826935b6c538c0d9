Namespace My

    Partial Friend Class MyApplication

        ' Form_Main.LanguageSet uses defaultlang when My.Settings.Language is "AUTO".
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            defaultlang = Globalization.CultureInfo.CurrentUICulture.Name
        End Sub

    End Class

End Namespace
