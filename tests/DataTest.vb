Public Class DataTest

    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "datatest-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
    End Sub

    ''' <summary>Answers the next file dialog with path (Nothing: Cancel).</summary>
    Friend Shared Function AnswerFileDialog(path As String) As Windows.Forms.Timer
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Return UiThread.Watch(Of Form)(Function(f)
                                           If f.GetType().Name <> "DialogForm" Then Return False
                                           Dim owner = f.GetType().GetField("owner", flags).GetValue(f)
                                           If path IsNot Nothing Then DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(owner), ComboBox).Text = path
                                           DirectCast(GetType(FileDialog).GetField(If(path Is Nothing, "cancelButton", "openSaveButton"), flags).GetValue(owner), Button).PerformClick()
                                           Return True
                                       End Function)
    End Function

    <Fact>
    Public Sub CsvHonoursDecimalCommaAndSemicolonAndCancelOpensNothing()
        Dim file1 = IO.Path.Combine(folder, "a.csv"), file2 = IO.Path.Combine(folder, "b.csv")
        Dim opened As New List(Of Boolean), written As New List(Of Boolean)
        Dim s = Global.ImpedanceAnalyzerSampleApplication.My.Settings
        UiThread.Run(Sub()
                         Try
                             For Each c In {New With {.Path = file1, .Dec = 1, .Sep = 1}, New With {.Path = file2, .Dec = 1, .Sep = 0}, New With {.Path = CStr(Nothing), .Dec = 0, .Sep = 0}}
                                 s.DecimalSymbol = c.Dec
                                 s.Separator = c.Sep
                                 Dim tm = AnswerFileDialog(c.Path)
                                 opened.Add(OutputData.OpenStream(OutputData._SAVEFILETYPE.CSV))
                                 tm.Dispose()
                                 written.Add(OutputData.OutputStreamLine("1.5,-2.25E-03,V1.00,2024-01-02"))
                                 OutputData.CloseStream()
                             Next
                         Finally
                             s.DecimalSymbol = 0
                             s.Separator = 0
                         End Try
                     End Sub)
        Assert.Equal({True, True, False}, opened)
        Assert.Equal({True, True, False}, written)
        Assert.Equal({"1,5;-2,25E-03;V1.00;2024-01-02"}, IO.File.ReadAllLines(file1))
        Assert.Equal({"""1,5"",""-2,25E-03"",V1.00,2024-01-02"}, IO.File.ReadAllLines(file2))
    End Sub

End Class
