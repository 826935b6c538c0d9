Imports System.Threading

Public Class FormsTest

    ''' <summary>
    ''' The shared default settings instance. The option test changes it and writes back the values
    ''' it saved first.
    ''' </summary>
    Private Shared ReadOnly Settings As Global.ImpedanceAnalyzerSampleApplication.My.MySettings = Global.ImpedanceAnalyzerSampleApplication.My.MySettings.Default

    ' Tool > Option: Cancel keeps the settings, OK stores them and Form_Main applies the language.
    <Fact>
    Public Sub OptionStoresChoicesOnOkOnlyAndFormMainAppliesTheLanguage()
        Dim afterCancel As String = Nothing
        Dim culture As String = Nothing
        ' Values are kept as strings so they can be concatenated for comparison and converted back
        ' when restored.
        Dim saved = {Settings.Language, CStr(Settings.DecimalSymbol), CStr(Settings.Separator)}
        UiThread.Run(Sub()
                         ' Form_Main changes the thread's culture when applying the language, so
                         ' the original is restored in Finally for later tests on this UI thread.
                         Dim original = Thread.CurrentThread.CurrentCulture
                         Dim main As New Form_Main()
                         Try
                             For Each ok In {False, True}
                                 Dim tm = UiThread.Watch(Of Form_Option)(Function(f)
                                                                             ' Both passes make the same choices, so only the
                                                                             ' button decides whether they are stored.
                                                                             f.Cbx_Language.SelectedItem = "ja-JP"
                                                                             f.Cbx_DecimalSymbol.SelectedIndex = 1
                                                                             f.Cbx_Separator.SelectedIndex = 1
                                                                             If ok Then f.Btn_OK.PerformClick() Else f.Btn_Cancel.PerformClick()
                                                                             Return True
                                                                         End Function)
                                 UiThread.CallPrivate(main, "OptionToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                                 tm.Dispose()
                                 ' Read right after Cancel; the assertion requires it to equal the
                                 ' saved values.
                                 If Not ok Then afterCancel = Settings.Language & Settings.DecimalSymbol & Settings.Separator
                             Next
                             ' Read after the OK pass, while Form_Main still exists.
                             culture = Thread.CurrentThread.CurrentCulture.Name
                         Finally
                             main.Dispose()
                             Thread.CurrentThread.CurrentCulture = original
                             Thread.CurrentThread.CurrentUICulture = original
                         End Try
                     End Sub)
        ' Read before the restore below. "ja-JP11" is the language followed by decimal symbol
        ' index 1 and separator index 1.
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
                                                                      ' The two labels joined by one space must give the
                                                                      ' application name, the word Version and the
                                                                      ' assembly's version.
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

    ' Command > Send arbitrary command from Form_LCR: a query shows its reply, a set command whether
    ' it passed; Form_LCR is hidden meanwhile and afterwards measures at the frequency set.
    <Fact>
    Public Sub CommShowsQueryReplyAndWhetherASetCommandPassed()
        Dim replies As New List(Of String)
        Dim hidden As Boolean, shown As Boolean, z As String = Nothing
        Using inst As New Instrument()
            LcrTest.RunLcr(inst, Sub(lcr)
                                     Dim tm = UiThread.Watch(Of Form_Comm)(Function(f)
                                                                               ' Visibility is sampled from inside Form_Comm,
                                                                               ' showing that Form_LCR is hidden while the command
                                                                               ' form is open.
                                                                               hidden = Not lcr.Visible
                                                                               For Each c In {":FREQ 2500000", ":FREQ?", ":FREQ 1"}
                                                                                   f.Tbx_Command.Text = c
                                                                                   f.Btn_Send.PerformClick()
                                                                                   replies.Add(f.Tbx_Reply.Text)
                                                                               Next
                                                                               f.Btn_Exit.PerformClick()
                                                                               Return True
                                                                           End Function)
                                     lcr.SendArbitraryCommandToolStripMenuItem.PerformClick()
                                     tm.Dispose()
                                     ' After Exit, Form_LCR must be visible again.
                                     shown = lcr.Visible
                                     ' One trigger measures at the frequency left by the commands.
                                     ' At 2.5 MHz ExpectedZ's formula gives about 6366.04 ohm,
                                     ' shown as 6.36604kohm, so the rejected ":FREQ 1" left the
                                     ' frequency unchanged.
                                     lcr.Btn_LCR_trig.PerformClick()
                                     z = lcr.Tbx_LCR_para1.Text
                                 End Sub)
        End Using
        Assert.Equal({"OK", "2500000", "Command error"}, replies)
        Assert.True(hidden AndAlso shown)
        Assert.Equal("6.36604kohm", z)
    End Sub

    ' Tool > Communication time test through Form_Main: N round trips are timed, Stop ends a run
    ' early, and afterwards the next connection reads the model again (commtime is reset).
    <Fact>
    Public Sub CommTimeTimesRoundTripsStopsEarlyAndNextConnectionReadsTheModel()
        Dim done As String = Nothing
        Dim average As String = Nothing
        Dim stoppedAt As Integer
        Dim model As Integer
        Using inst As New Instrument()
            UiThread.Run(Sub()
                             Dim main As New Form_Main()
                             main.Rbtn_LAN.Checked = True
                             ' Address and port are set directly rather than through
                             ' ConnectTest.LanMain, and the form is never shown.
                             main.Tbx_LAN_address.Text = "127.0.0.1"
                             main.Tbx_LAN_port.Text = inst.Port.ToString()
                             ' The first Start runs 5 round trips and must report 5 done; the done
                             ' and average boxes are read after the click returns.
                             Dim tm = UiThread.Watch(Of Form_CommTime)(Function(f)
                                                                           f.Nud_Count.Value = 5
                                                                           f.Btn_Start.PerformClick()
                                                                           done = f.Tbx_Done.Text
                                                                           average = f.Tbx_Average.Text
                                                                           ' A Windows Forms timer fires only while messages
                                                                           ' are pumped, so this one-shot Stop after 200 ms can
                                                                           ' land only if the 100000-trip run pumps messages.
                                                                           Dim stopper As New Windows.Forms.Timer With {.Interval = 200}
                                                                           AddHandler stopper.Tick, Sub()
                                                                                                        stopper.Stop()
                                                                                                        f.Btn_Stop.PerformClick()
                                                                                                    End Sub
                                                                           stopper.Start()
                                                                           f.Nud_Count.Value = 100000
                                                                           f.Btn_Start.PerformClick()
                                                                           ' The done count when Stop took effect. The range 1
                                                                           ' to 99999 shows the run neither failed at once nor
                                                                           ' ran to the end.
                                                                           stoppedAt = CInt(f.Tbx_Done.Text)
                                                                           f.Btn_Exit.PerformClick()
                                                                           Return True
                                                                       End Function)
                             UiThread.CallPrivate(main, "CommunicationTimeTestToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                             tm.Dispose()
                             ' Model is reset and PortOpen called again to show that, after the
                             ' timing test, connecting reads the model anew. The connection is
                             ' closed only if it opened.
                             Variable.Model = Variable._MODEL.NONE
                             If CBool(UiThread.CallPrivate(main, "PortOpen")) Then Variable.Communication.Close()
                             model = Variable.Model
                             main.Dispose()
                         End Sub)
        End Using
        Assert.Equal("5", done)
        Assert.NotEqual("", average)
        Assert.InRange(stoppedAt, 1, 99999)
        ' The commtime flag must be cleared once the timing form has exited.
        Assert.False(Variable.commtime)
        Assert.NotEqual(CInt(Variable._MODEL.NONE), model)
    End Sub

End Class
