''' <summary>
''' Writes measured data line by line to a CSV file or, by late-bound automation, to an Excel
''' worksheet. Callers pass comma-joined lines with '.' decimals; one line is one row.
''' </summary>
Module OutputData
    Enum _SAVEFILETYPE
        EXCEL_new = 0
        EXCEL = 1
        CSV = 2
    End Enum

    ''' <summary>The open CSV file, Nothing when no CSV stream is open.</summary>
    Private csvWriter As IO.StreamWriter
    ''' <summary>Excel application, workbook and worksheet of an open Excel stream.</summary>
    Private xlApp As Object
    Private xlBook As Object
    Private xlSheet As Object
    ''' <summary>Last row written on xlSheet.</summary>
    Private xlRow As Integer
    ''' <summary>True when the workbook is an existing file, which is saved on close.</summary>
    Private xlSaveOnClose As Boolean

    ''' <summary>
    ''' 0 opens a new Excel workbook, 1 an existing workbook chosen by the user (the rows go to a
    ''' new sheet in it), 2 a CSV file chosen by the user. False on cancel or failure.
    ''' </summary>
    Public Function OpenStream(ByVal FileType As Integer) As Boolean
        CloseStream()
        Try
            Select Case FileType
                Case _SAVEFILETYPE.CSV
                    Dim dialog As New SaveFileDialog
                    dialog.Filter = "CSV (*.csv)|*.csv"
                    dialog.Title = My.Resources.Saveas
                    dialog.FileName = ValueToString(DateTime.Now, "yyyy-MM-dd_HH-mm-ss")
                    If dialog.ShowDialog() <> DialogResult.OK Then Return False
                    csvWriter = New IO.StreamWriter(dialog.FileName, False, System.Text.Encoding.Default)
                    Return True
                Case _SAVEFILETYPE.EXCEL_new, _SAVEFILETYPE.EXCEL
                    Dim path As String = ""
                    If FileType = _SAVEFILETYPE.EXCEL Then
                        Dim dialog As New OpenFileDialog
                        dialog.Filter = "Excel (*.xlsx;*.xls)|*.xlsx;*.xls|All (*.*)|*.*"
                        If dialog.ShowDialog() <> DialogResult.OK Then Return False
                        path = dialog.FileName
                    End If
                    xlApp = CreateObject("Excel.Application")
                    xlApp.Visible = True
                    If FileType = _SAVEFILETYPE.EXCEL Then
                        xlBook = xlApp.Workbooks.Open(path)
                        xlSheet = xlBook.Worksheets.Add()
                        xlSaveOnClose = True
                    Else
                        xlBook = xlApp.Workbooks.Add()
                        xlSheet = xlBook.ActiveSheet
                    End If
                    xlRow = 0
                    Return True
            End Select
        Catch ex As Exception
            CloseStream()
            MessageBox.Show(My.Resources.ErrFileWrite, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Writes one line as one row. For CSV, My.Settings.DecimalSymbol 1 turns the '.' of numbers
    ''' into ',' and Separator 1 joins the fields with ';'; a field holding the separator is quoted.
    ''' False when nothing is open or the write failed.
    ''' </summary>
    Public Function OutputStreamLine(ByVal line As String) As Boolean
        Dim fields() As String = line.Split(","c)
        Dim i As Integer
        Dim number As Double
        Try
            If csvWriter IsNot Nothing Then
                Dim separator As String = If(My.Settings.Separator = _SEPARATOR.SEMICOLON, ";", ",")
                For i = 0 To fields.Length - 1
                    If My.Settings.DecimalSymbol = _DECIMAL_SYMBOL.COMMA AndAlso Double.TryParse(fields(i), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) Then
                        fields(i) = fields(i).Replace(".", ",")
                    End If
                    If fields(i).Contains(separator) Then fields(i) = """" & fields(i) & """"
                Next
                csvWriter.WriteLine(String.Join(separator, fields))
                Return True
            ElseIf xlSheet IsNot Nothing Then
                xlRow += 1
                For i = 0 To fields.Length - 1
                    xlSheet.Cells(xlRow, i + 1).Value = fields(i)
                Next
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Closes the CSV file, or leaves Excel to the user (an existing workbook is saved first).
    ''' Does nothing when no stream is open.
    ''' </summary>
    Public Sub CloseStream()
        Try
            If csvWriter IsNot Nothing Then csvWriter.Close()
            If xlSaveOnClose AndAlso xlBook IsNot Nothing Then xlBook.Save()
            If xlApp IsNot Nothing Then xlApp.UserControl = True
        Catch ex As Exception
        End Try
        csvWriter = Nothing
        xlApp = Nothing
        xlBook = Nothing
        xlSheet = Nothing
        xlSaveOnClose = False
    End Sub
End Module
