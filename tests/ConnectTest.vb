''' <summary>Connecting over LAN from Form_Main to the instrument's stand-in.</summary>
Public Class ConnectTest

    ''' <summary>
    ''' Builds a shown Form_Main set to LAN with the given port and address. Both tests use it, and
    ''' the caller disposes the form.
    ''' </summary>
    Friend Shared Function LanMain(port As String, Optional address As String = Instrument.Address) As Form_Main
        Dim main As New Form_Main()
        main.Show()
        main.Rbtn_LAN.Checked = True
        main.Tbx_LAN_address.Text = address
        main.Tbx_LAN_port.Text = port
        Return main
    End Function

    ' The Analyzer button connects over LAN, sets the model, passes CheckMode and opens Form_Analyzer;
    ' the LCR button's own steps (PortOpen, CheckMode) pass for LCR mode.
    <Fact>
    Public Sub ModeButtonsConnectOverLanAndOpenTheirForms()
        Dim shown As Boolean = False
        Dim opened As Boolean = False, lcr As Boolean = False
        ' Messages recorded before this point are skipped so the final assertion sees only this
        ' test's messages. Any message shown during the run makes it fail.
        Dim before As Integer = UiThread.Messages.Count
        Using sim As New Instrument("IM7585")
            UiThread.Run(Sub()
                             Dim main = LanMain(sim.Port.ToString())
                             Dim tm = UiThread.Watch(Of Form_Analyzer)(Function(f)
                                                                           ' Load pumps messages while it waits for replies; its InitList names the sweep column last.
                                                                           If Not f.Dgv_ANA.Columns(1).HeaderText.Contains("(") Then Return False
                                                                           shown = True
                                                                           f.Close()
                                                                           Return True
                                                                       End Function)
                             UiThread.CallPrivate(main, "Btn_Analyzer_Click", Nothing, EventArgs.Empty)
                             tm.Dispose()
                             ' Model is reset so the later check against ZC7_IM7585 can only pass
                             ' if this PortOpen call reads the model again, independent of the
                             ' Analyzer button's earlier connection.
                             Variable.Model = Variable._MODEL.NONE
                             opened = CBool(UiThread.CallPrivate(main, "PortOpen"))
                             ' The LCR mode check runs on the connection PortOpen left open. That
                             ' connection is closed before the form is disposed.
                             lcr = CheckMode(0)
                             Variable.Communication.Close()
                             main.Dispose()
                         End Sub)
        End Using
        Assert.True(shown)
        Assert.True(opened)
        Assert.True(lcr)
        Assert.Equal(Variable._MODEL.ZC7_IM7585, Variable.Model)
        Assert.Empty(UiThread.Messages.Skip(before))
    End Sub

    ' PortOpen's refusals: an address that is not an IP address, a port nobody listens on, and an
    ' instrument outside the IM758X family.
    <Fact>
    Public Sub PortOpenRefusesBadAddressClosedPortAndOtherModels()
        Dim results As New List(Of Boolean)
        Dim texts As New List(Of String)
        Dim closedPort As String = Instrument.FreePort().ToString()
        Using sim As New Instrument("IM3570")
            For Each target In {({"127.0.0.300", "5025"}), ({Instrument.Address, closedPort}), ({Instrument.Address, sim.Port.ToString()})}
                Dim before As Integer = UiThread.Messages.Count
                UiThread.Run(Sub()
                                 Dim main = LanMain(target(1), target(0))
                                 ' The watcher returns False for every form, so it keeps running
                                 ' through PortOpen until it is disposed.
                                 Dim tm = UiThread.Watch(Of Form)(Function(f) False)
                                 results.Add(CBool(UiThread.CallPrivate(main, "PortOpen")))
                                 tm.Dispose()
                                 main.Dispose()
                             End Sub)
                ' Only the messages from this target's run are joined, so each text can be matched
                ' against one resource string.
                texts.Add(String.Join("|", UiThread.Messages.Skip(before)))
            Next
        End Using
        Assert.Equal({False, False, False}, results)
        Assert.Equal(Global.ImpedanceAnalyzerSampleApplication.My.Resources.LANInvalidIPAddress, texts(0))
        ' EndsWith rather than Equal lets other messages come before the connection error for the
        ' closed port.
        Assert.EndsWith(Global.ImpedanceAnalyzerSampleApplication.My.Resources.ConnectErrLAN, texts(1))
        Assert.Equal(Global.ImpedanceAnalyzerSampleApplication.My.Resources.UnsupportedModel, texts(2))
    End Sub

End Class
