Imports System.Threading

Public Class FormsTest

    Private Shared ReadOnly Settings As Global.ImpedanceAnalyzerSampleApplication.My.MySettings = Global.ImpedanceAnalyzerSampleApplication.My.MySettings.Default

    ' Tool > Option: Cancel keeps the settings, OK stores them and Form_Main applies the language.
    <Fact>
    Public Sub OptionStoresChoicesOnOkOnlyAndFormMainAppliesTheLanguage()
        Dim afterCancel As String = Nothing
        Dim culture As String = Nothing
        Dim saved = {Settings.Language, CStr(Settings.DecimalSymbol), CStr(Settings.Separator)}
        UiThread.Run(Sub()
                         Dim original = Thread.CurrentThread.CurrentCulture
                         Dim main As New Form_Main()
                         Try
                             For Each ok In {False, True}
                                 Dim tm = UiThread.Watch(Of Form_Option)(Function(f)
                                                                             f.Cbx_Language.SelectedItem = "ja-JP"
                                                                             f.Cbx_DecimalSymbol.SelectedIndex = 1
                                                                             f.Cbx_Separator.SelectedIndex = 1
                                                                             If ok Then f.Btn_OK.PerformClick() Else f.Btn_Cancel.PerformClick()
                                                                             Return True
                                                                         End Function)
                                 UiThread.CallPrivate(main, "OptionToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                                 tm.Dispose()
                                 If Not ok Then afterCancel = Settings.Language & Settings.DecimalSymbol & Settings.Separator
                             Next
                             culture = Thread.CurrentThread.CurrentCulture.Name
                         Finally
                             main.Dispose()
                             Thread.CurrentThread.CurrentCulture = original
                             Thread.CurrentThread.CurrentUICulture = original
                         End Try
                     End Sub)
        Dim chosen = Settings.Language & Settings.DecimalSymbol & Settings.Separator
        Settings.Language = saved(0) : Settings.DecimalSymbol = CInt(saved(1)) : Settings.Separator = CInt(saved(2))
        Assert.Equal(saved(0) & saved(1) & saved(2), afterCancel)
        Assert.Equal("ja-JP11", chosen)
        Assert.Equal("ja-JP", culture)
    End Sub

    ' Help > Version shows the application's name and version.
    <Fact>
    Public Sub VersionShowsNameAndVersion()
        Dim shown As String = Nothing
        UiThread.Run(Sub()
                         Dim main As New Form_Main()
                         Dim tm = UiThread.Watch(Of Form_Version)(Function(f)
                                                                      shown = f.Lbl_AppName.Text & " " & f.Lbl_Version.Text
                                                                      f.Btn_OK.PerformClick()
                                                                      Return True
                                                                  End Function)
                         UiThread.CallPrivate(main, "VersionToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                         tm.Dispose()
                         main.Dispose()
                     End Sub)
        Assert.Equal("Impedance Analyzer Sample Application Version " & GetType(Form_Main).Assembly.GetName().Version.ToString(), shown)
    End Sub

End Class
