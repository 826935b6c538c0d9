Imports System.IO

Public Class Form_HardCopy

    ' Constant definitions
    Private Const MAX_PATH As Integer = 255    ' Maximum file path length

    ''' <summary>
    ''' Form loading process
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_HardCopy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Application icon display setting
        Me.Icon = If(Variable_lib.IsModel35XX, My.Resources.LCR, My.Resources.ANA)

        ' Disable invalidation.
        Gbx_socket.Visible = False

    End Sub

    ''' <summary>
    ''' Get button click processing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_get.Click

        ' Fixed buffer of 10,000,000 bytes; the whole image plus terminator is received into it in
        ' one call.
        Dim ReceiveBinary(9999999) As Byte
        Dim TerminatorLength As Integer
        Dim TotalReceiveLength As Integer
        Dim DigitCount As Integer
        Dim Result As Boolean

        Dim CursorStatus As Cursor                          ' Cursor status
        ' The cursor is saved here and restored at ExitProcess.
        CursorStatus = Me.Cursor
        Me.Cursor = Cursors.WaitCursor

        ' Disable invalidation
        Gbx_socket.Enabled = False
        ' The controls are disabled before the checks, so the warning paths rely on ExitProcess to
        ' enable them again.
        Gbx_image.Enabled = False
        Btn_get.Enabled = False
        Btn_HardCopy_Exit.Enabled = False

        ' When a file name is not specified
        If Tbx_filename.Text = "" Then
            MessageBox.Show(My.Resources.FileName, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf Tbx_filename.Text.Length > MAX_PATH Then            ' File name character string length

            MessageBox.Show(My.Resources.ErrFileName31, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf (((Functions.GetAppPath & "\") + (ConvertValidFileName(Tbx_filename.Text) + ".bmp")).Length > MAX_PATH) Then ' File path + file name character string length

            MessageBox.Show(My.Resources.ErrFileName255, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf (IO.File.GetAttributes(Functions.GetAppPath) And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then    ' File READONLY attribute

            MessageBox.Show(My.Resources.ErrFolder, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            ' Terminate character length setting
            TerminatorLength = Variable.Communication.TerminateString.Length

            ' Create Save File Dialog instance
            Dim dialog As New SaveFileDialog

            ' Title
            dialog.Filter = "BMP (*.bmp)|*.bmp"
            dialog.Title = My.Resources.Saveas

            ' File name
            dialog.FileName = (ConvertValidFileName(Tbx_filename.Text))

            ' Initial directory
            dialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

            ' Display the Save dialog box
            If dialog.ShowDialog() <> DialogResult.Cancel Then

                ' Screen updating
                Me.Refresh()

                ' Mouse cursor setting
                Me.Cursor = Cursors.WaitCursor

                ' Command setting
                Dim Command As String = ""

                If Rbtn_color.Checked Then
                    Command = ":HCOPy:DATA? COLor"
                ElseIf Rbtn_mono.Checked Then
                    Command = ":HCOPy:DATA? MONochrome"
                End If

                ' Command send
                Result = Variable.Communication.Send(Command)
                If Result = False Then
                    GoTo ExitProcess
                End If

                ' Receive binary length
                Result = Variable.Communication.Receive(ReceiveBinary, 1)
                If Result = False Then
                    GoTo ExitProcess
                End If
                Result = Variable.Communication.Receive(ReceiveBinary, 1)
                If Result = False Then
                    GoTo ExitProcess
                End If
                ' Each Receive call overwrites index 0, so the first header byte is dropped and
                ' the second is read as the count of length digits. A non-digit byte gives 0
                ' through Val.
                DigitCount = Val(Convert.ToChar(ReceiveBinary(0)))

                ' Receive binary data length
                Result = Variable.Communication.Receive(ReceiveBinary, DigitCount)
                If Result = False Then
                    GoTo ExitProcess
                End If
                Dim LengthDigits As String = ""
                For i As Integer = 0 To DigitCount - 1
                    LengthDigits = LengthDigits & Convert.ToChar(ReceiveBinary(i))
                Next

                ' The digit string is the image size; the terminator length is added because it
                ' follows the data. For example, digits "123456" with a 1-character terminator
                ' give 123457 bytes to receive.
                TotalReceiveLength = Functions.StringToInteger(LengthDigits, Result) + TerminatorLength

                ' Progress Bar setting
                Pgb.Maximum = TotalReceiveLength
                Pgb.Value = 0

                ' Progress display setting
                Dim ProgressNotify As CommunicationDelegate = New CommunicationDelegate
                ProgressNotify.NotifyFunction = New CommunicationDelegate.DelegateFunction(AddressOf UpdateProgress)
                ' UpdateProgress is handed to the communication object before the data receive, so
                ' the bar can follow that transfer.
                Variable.Communication.ReceiveNotify = ProgressNotify

                ' Data receive
                Result = Variable.Communication.Receive(ReceiveBinary, TotalReceiveLength)
                If Result = False Then
                    GoTo ExitProcess
                End If

                ' The file is created only after the full receive succeeds, so a failed transfer
                ' leaves no file. FileMode.Create overwrites an existing file.
                Dim stmData As FileStream = Nothing
                Try
                    stmData = New FileStream(dialog.FileName, FileMode.Create, FileAccess.Write)
                    ' Write the data to the file.
                    stmData.Write(ReceiveBinary, 0, TotalReceiveLength - TerminatorLength)
                Catch ex As Exception
                    MessageBox.Show(My.Resources.ErrFileWrite, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    If stmData IsNot Nothing Then stmData.Close()
                    ' Jumping skips the success message, and the stream is closed here because the
                    ' later Close is bypassed.
                    GoTo ExitProcess
                End Try
                ' Flush buffered data, and release the resources.
                stmData.Close()

                MessageBox.Show(My.Resources.GetPicture, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Pgb.Value = 0

            End If
        End If

' Every path ends here, including failed checks, a cancelled dialog and communication errors. Any
' new early exit must jump here, or the controls stay disabled and the cursor stays busy.
ExitProcess:
        ' Enable invalidation
        Gbx_socket.Enabled = True
        Gbx_image.Enabled = True
        Btn_get.Enabled = True
        Btn_HardCopy_Exit.Enabled = True

        Me.Cursor = CursorStatus                            ' Set back to the former status
    End Sub

    ''' <summary>
    ''' [Get the latest date] button click processing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_date_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_date.Click

        ' Filename setting from the current date
        Tbx_filename.Text = Functions.ValueToString(Date.Now(), "yyyy-MM-dd_HH-mm-ss")

    End Sub

    ''' <summary>
    ''' [Exit] button click processing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_HardCopy_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_HardCopy_Exit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Convert file names into validity file name
    ''' </summary>
    ''' <param name="FileName">File name</param>
    ''' <returns>Converted file name</returns>
    ''' <remarks></remarks>
    Private Function ConvertValidFileName(ByVal FileName As String) As String
        Dim ConvertedFileName As String

        ' Convert to validity file name
        ConvertedFileName = FileName
        ' Each invalid character becomes "_", so "a/b:c" turns into "a_b_c".
        For Each c As Char In IO.Path.GetInvalidFileNameChars
            ConvertedFileName = ConvertedFileName.Replace(c, "_")
        Next

        Return ConvertedFileName
    End Function

    ''' <summary>
    ''' Progress Bar update
    ''' </summary>
    ''' <param name="Count">Number of completed bytes</param>
    ''' <returns>Abort flag</returns>
    ''' <remarks></remarks>
    Private Function UpdateProgress(ByVal Count As Integer) As Boolean

        ' Return true to continue receive
        ' Return false to abort

        If Pgb.Value <> Count Then

            ' Count above Pgb.Maximum makes this assignment throw, so it relies on the Maximum set
            ' from the header.
            Pgb.Value = Count

            ' Screen updating
            Me.Refresh()

            ' Mouse cursor setting
            Me.Cursor = Cursors.WaitCursor

        End If

        ' Always True, so the receive is never aborted from here.
        Return True ' cancel flag

    End Function

End Class
