Public Class StartTest

    <Fact>
    Public Sub ProgramStartsWithFormMainAndItsInterfaceLists()
        Dim gpibCount As Integer = -1
        Dim gpibText As String = Nothing
        Dim speedCount As Integer = -1
        UiThread.Run(Sub()
                         Dim app As New Global.ImpedanceAnalyzerSampleApplication.My.MyApplication()
                         Dim tm = UiThread.Watch(Of Form_Main)(Function(f)
                                                                   gpibCount = f.Cbx_GPIB_address.Items.Count
                                                                   gpibText = f.Cbx_GPIB_address.Text
                                                                   speedCount = f.Cbx_RS_speed.Items.Count
                                                                   f.Close()
                                                                   Return True
                                                               End Function)
                         app.Run(New String() {})
                         tm.Dispose()
                     End Sub)
        Assert.Equal(31, gpibCount)
        Assert.Equal("1", gpibText)
        Assert.True(speedCount > 0)
    End Sub

End Class
