''' <summary>
''' Sends a typed command to the instrument. A query (containing "?") shows the reply; a set
''' command shows whether the instrument accepted it (CheckCommandErr).
''' </summary>
Public Class Form_Comm

    Private Sub Form_Comm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = If(Variable_lib.IsModel35XX, My.Resources.LCR, My.Resources.ANA)
    End Sub

    Private Sub Btn_Send_Click(sender As Object, e As EventArgs) Handles Btn_Send.Click

        Dim reply As String = ""

        If Tbx_Command.Text.Contains("?") Then
            If Variable.Communication.SendAndReceive(Tbx_Command.Text, reply, TimeoutDefault, True) Then
                Tbx_Reply.Text = reply
            Else
                Tbx_Reply.Text = "No reply"
            End If
        Else
            Variable.Communication.Send(Tbx_Command.Text)
            Tbx_Reply.Text = If(CheckCommandErr(), "OK", "Command error")
        End If
    End Sub

    Private Sub Btn_Exit_Click(sender As Object, e As EventArgs) Handles Btn_Exit.Click

        Me.Close()
    End Sub
End Class
