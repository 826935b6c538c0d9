''' <summary>
''' Starts the program through its own My.Application object on the UI thread. A watcher reads
''' Form_Main's GPIB address and RS speed lists, presses Update, then Exit. The test checks those
''' lists and that no message box appeared.
''' </summary>
Public Class StartTest

    <Fact>
    Public Sub ProgramStartsWithFormMainUpdatesItsListsAndExits()
        Dim gpibCount As Integer = -1
        Dim gpibText As String = Nothing
        Dim speedCount As Integer = -1
        ' Clearing is needed because the final assertion checks the whole list, not just the
        ' entries added after a starting count.
        UiThread.Messages.Clear()
        UiThread.Run(Sub()
                         Dim app As New Global.ImpedanceAnalyzerSampleApplication.My.MyApplication()
                         Dim tm = UiThread.Watch(Of Form_Main)(Function(f)
                                                                   gpibCount = f.Cbx_GPIB_address.Items.Count
                                                                   gpibText = f.Cbx_GPIB_address.Text
                                                                   speedCount = f.Cbx_RS_speed.Items.Count
                                                                   f.Btn_update.PerformClick()
                                                                   f.Btn_EXIT.PerformClick()
                                                                   Return True
                                                               End Function)
                         ' Blocks inside the application's message loop until Btn_EXIT ends it,
                         ' and the watcher's ticks run during that time.
                         app.Run(New String() {})
                         tm.Dispose()
                     End Sub)
        Assert.Equal(31, gpibCount)
        Assert.Equal("1", gpibText)
        Assert.True(speedCount > 0)
        Assert.Empty(UiThread.Messages)
    End Sub

End Class
