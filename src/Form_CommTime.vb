''' <summary>
''' Communication time test. Form_Main has opened the port (without *IDN?). Start sends the command
''' the given number of times; a query waits for each reply. Stop ends the run early. The result is
''' the number of round trips done, their total time and the average time per round trip.
''' </summary>
Public Class Form_CommTime

    Private stopRequest As Boolean = False

    Private Sub Form_CommTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.ANA
        Btn_Stop.Enabled = False
    End Sub

    Private Sub Btn_Start_Click(sender As Object, e As EventArgs) Handles Btn_Start.Click

        Dim watch As New Stopwatch
        Dim reply As String = ""
        Dim done As Integer = 0
        Dim query As Boolean = Tbx_Command.Text.Contains("?")

        stopRequest = False
        Btn_Start.Enabled = False
        Btn_Exit.Enabled = False
        Btn_Stop.Enabled = True

        watch.Start()
        For i As Integer = 1 To CInt(Nud_Count.Value)
            If stopRequest Then Exit For
            If query Then
                ' A Stop click during the wait makes SendAndReceive return False.
                If Not Variable.Communication.SendAndReceive(Tbx_Command.Text, reply, TimeoutDefault, True) Then Exit For
            Else
                If Not Variable.Communication.Send(Tbx_Command.Text) Then Exit For
                Application.DoEvents()
            End If
            done += 1
        Next
        watch.Stop()

        Tbx_Done.Text = done.ToString()
        Tbx_Total.Text = watch.Elapsed.TotalMilliseconds.ToString("0.00")
        Tbx_Average.Text = If(done > 0, (watch.Elapsed.TotalMilliseconds / done).ToString("0.00"), "")

        Btn_Stop.Enabled = False
        Btn_Start.Enabled = True
        Btn_Exit.Enabled = True
    End Sub

    Private Sub Btn_Stop_Click(sender As Object, e As EventArgs) Handles Btn_Stop.Click

        stopRequest = True
        Variable.Communication.StopSendAndReceive = True
    End Sub

    Private Sub Btn_Exit_Click(sender As Object, e As EventArgs) Handles Btn_Exit.Click

        Me.Close()
    End Sub
End Class
