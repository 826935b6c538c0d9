''' <summary>Tool > Hard copy over LAN.</summary>
Public Class HardCopyTest

    ''' <summary>Asks the stand-in directly for its hard copy and returns the image bytes of the #-block.</summary>
    Private Shared Function ImageFromInstrument(port As Integer, command As String) As Byte()
        ' Reads a definite-length block. After the leading '#' comes one digit that gives how many
        ' length digits follow. For "#41234…", 4 length digits give "1234", and 1234 image bytes
        ' are then read.
        Using c As New Net.Sockets.TcpClient(Instrument.Address, port)
            Dim s = c.GetStream()
            Dim cmd = Text.Encoding.ASCII.GetBytes(command & vbCrLf)
            s.Write(cmd, 0, cmd.Length)
            Dim r As New IO.BinaryReader(s)
            r.ReadByte()
            Dim len = CInt(Text.Encoding.ASCII.GetString(r.ReadBytes(CInt(Chr(r.ReadByte()).ToString()))))
            Return r.ReadBytes(len)
        End Using
    End Function

    ' Refused file names show their error; Date fills a time-stamped name; Get saves the monochrome
    ' image where the save dialog points; Exit closes the form.
    <Fact>
    Public Sub GetSavesTheInstrumentsImageWhereTheDialogPoints()
        ' A GUID-named folder keeps each run's files apart, and the whole folder is deleted at the
        ' end.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "hardcopy-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim file = IO.Path.Combine(folder, "screen.bmp")
        ' Per the assertion on refused, the empty name must produce the FileName message and the
        ' 300-character name the ErrFileName31 message.
        Dim names = {"", New String("a"c, 300)}
        Dim stamp As String = Nothing, refused As New List(Of String), expected As Byte()
        ' The watcher steps through states: 0 and 1 try the refused names, 2 stamps the date,
        ' picks mono and saves, and 3 exits. State -1 means a posted click is still running, so
        ' ticks do nothing.
        Dim state As Integer = 0
        Using sim As New Instrument("IM7583")
            UiThread.Run(Sub()
                             Dim main = ConnectTest.LanMain(sim.Port.ToString())
                             Dim dlg As Windows.Forms.Timer = Nothing
                             Dim tm = UiThread.Watch(Of Form_HardCopy)(
                                 Function(f)
                                     Select Case state
                                         Case 0, 1
                                             Dim before = UiThread.Messages.Count
                                             f.Tbx_filename.Text = names(state)
                                             Dim nextState = state + 1
                                             ' The click is posted with BeginInvoke rather than
                                             ' run inside the Tick handler. Inside the handler,
                                             ' Watch's busy flag would make every nested tick
                                             ' return at once, so the message box that the click
                                             ' opens could never be closed.
                                             state = -1
                                             f.BeginInvoke(Sub()
                                                               f.Btn_get.PerformClick()
                                                               ' Joins every message from this one click into a
                                                               ' single entry, so each refused name adds exactly
                                                               ' one string.
                                                               refused.Add(String.Join("|", UiThread.Messages.Skip(before)))
                                                               state = nextState
                                                           End Sub)
                                         Case 2
                                             f.Btn_date.PerformClick()
                                             stamp = f.Tbx_filename.Text
                                             f.Rbtn_mono.Checked = True
                                             ' The returned timer answers the save dialog with the
                                             ' target path. It is disposed after the run.
                                             dlg = DataTest.AnswerFileDialog(file)
                                             state = -1
                                             f.BeginInvoke(Sub()
                                                               f.Btn_get.PerformClick()
                                                               state = 3
                                                           End Sub)
                                         Case 3
                                             f.Btn_HardCopy_Exit.PerformClick()
                                             Return True
                                     End Select
                                     Return False
                                 End Function)
                             UiThread.CallPrivate(main, "HardCopyToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                             tm.Dispose()
                             dlg.Dispose()
                             main.Dispose()
                         End Sub)
            ' Asks the simulator directly for the monochrome hard copy, so the saved file can be
            ' compared byte for byte.
            expected = ImageFromInstrument(sim.Port, ":HCOP:DATA? MON")
        End Using
        Dim res = Global.ImpedanceAnalyzerSampleApplication.My.Resources.ResourceManager
        Assert.Equal({res.GetString("FileName"), res.GetString("ErrFileName31")}, refused)
        ' Date must produce a name of the form yyyy-MM-dd_HH-mm-ss.
        Assert.Matches("^\d{4}-\d\d-\d\d_\d\d-\d\d-\d\d$", stamp)
        Assert.Equal(expected, IO.File.ReadAllBytes(file))
        Using img As New Drawing.Bitmap(file)
            Dim c = img.GetPixel(5, 5)
            ' Equal red, green and blue components at pixel (5,5) confirm a gray, monochrome
            ' image.
            Assert.True(c.R = c.G AndAlso c.G = c.B)
        End Using
        IO.Directory.Delete(folder, True)
    End Sub

End Class
