''' <summary>Connecting over GPIB (the NI-488.2 stand-in in stubs/NI4882) from Form_Main.</summary>
Public Class GpibTest

    ''' <summary>
    ''' Sets the environment variables before Form_Main is constructed, so a GPIB connection made
    ''' later from this form can read the simulator's loopback address and port.
    ''' </summary>
    Private Shared Function GpibMain(port As Integer) As Form_Main
        Environment.SetEnvironmentVariable("GPIB_STUB_HOST", Instrument.Address)
        Environment.SetEnvironmentVariable("GPIB_STUB_PORT", port.ToString())
        Dim main As New Form_Main()
        main.Show()
        ' Selecting the GPIB radio button makes GPIB the interface used by the next connect call.
        main.Rbtn_GPIB.Checked = True
        Return main
    End Function

    ' GPIB: the LCR button identifies the model and opens Form_LCR, whose TRIG measures; after the
    ' form closes, DiscardReceive ends on the read timeout as Communication_GPIB expects.
    <Fact>
    Public Sub LcrButtonOverGpibMeasuresAndDrainsToTimeout()
        Dim shown As String = Nothing
        Dim drained As Boolean = False
        ' Counts the messages already kept, so the final assertion checks only the message boxes
        ' closed during this test.
        Dim before As Integer = UiThread.Messages.Count
        Using sim As New Instrument("IM7583")
            UiThread.Run(Sub()
                             Dim main = GpibMain(sim.Port)
                             Dim tm = UiThread.Watch(Of Form_LCR)(Function(f)
                                                                     ' Returning False keeps the watcher ticking until
                                                                     ' Load has filled the trigger box.
                                                                     If f.Tbx_LCR_TRIG.Text = "" Then Return False ' Load still running
                                                                     f.Btn_LCR_trig.PerformClick()
                                                                     shown = f.Tbx_LCR_para1.Text
                                                                     drained = Variable.Communication.DiscardReceive()
                                                                     f.Close()
                                                                     Return True
                                                                 End Function)
                             ' Runs on the UI thread and returns only after Form_LCR has closed,
                             ' so the watcher's timer does its work while this call is in
                             ' progress.
                             UiThread.CallPrivate(main, "Btn_LCR_Click", Nothing, EventArgs.Empty)
                             tm.Dispose()
                             main.Dispose()
                         End Sub)
        End Using
        ' Variable is shared program state, so the model and the communication object chosen
        ' during the connection can still be read after the form and the simulator are gone.
        Assert.Equal(Variable._MODEL.ZC7_IM7583, Variable.Model)
        Assert.IsType(Of Communication_GPIB)(Variable.Communication)
        Assert.Matches("^[0-9.]+", shown)
        Assert.True(drained)
        Assert.Empty(UiThread.Messages.Skip(before))
    End Sub

    ' A GPIB device that does not answer: the open fails and the connection error is shown.
    <Fact>
    Public Sub GpibDeviceThatDoesNotAnswerFailsTheOpen()
        Dim closedPort As Integer = Instrument.FreePort()
        ' Starts at True so the assertion can only pass if PortOpen really returned False.
        Dim opened As Boolean = True
        Dim before As Integer = UiThread.Messages.Count
        UiThread.Run(Sub()
                         Dim main = GpibMain(closedPort)
                         ' A stepper that always returns False never stops the timer, so on every
                         ' tick it only closes message boxes and keeps their text.
                         Dim tm = UiThread.Watch(Of Form)(Function(f) False)
                         opened = CBool(UiThread.CallPrivate(main, "PortOpen"))
                         tm.Dispose()
                         main.Dispose()
                     End Sub)
        Assert.False(opened)
        ' StartsWith allows extra text after the ConnectErr1 resource in the last box shown.
        Assert.StartsWith(Global.ImpedanceAnalyzerSampleApplication.My.Resources.ConnectErr1, UiThread.Messages.Last())
    End Sub

End Class
