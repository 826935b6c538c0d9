' Stand-in for Excel's automation server ("Excel.Application"), not the real thing. Under Mono,
' CreateObject("Excel.Application") makes the class below. It holds the cells written, with only
' the members the program calls. A visible stand-in "shows" each changed workbook by writing it
' to <temp>/Excel stand-in/<book name>.txt; Save writes the workbook to its own file. Both use one
' text form: per sheet a line "[sheet name]", then one line per row, cells separated by tabs.
' Workbooks.Open reads that form back.
Namespace Excel

    <Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public Property UserControl As Boolean
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        ''' <summary>Folder that stands for the stand-in's window.</summary>
        Friend Shared ReadOnly Property ScreenFolder As String
            Get
                Return IO.Path.Combine(IO.Path.GetTempPath(), "Excel stand-in")
            End Get
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application
        Private Shared count As Integer

        Friend Sub New(owner As Application)
            app = owner
        End Sub

        Public Function Add() As Workbook
            count += 1
            Dim book As New Workbook(app, "Book" & count, "Book" & count)
            book.Worksheets.Add()
            Return book
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim book As New Workbook(app, IO.Path.GetFileName(Filename), IO.Path.GetFullPath(Filename))
            Dim sheet As Worksheet = Nothing
            For Each line As String In IO.File.ReadAllLines(Filename)
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    sheet = New Worksheet(book, line.Substring(1, line.Length - 2))
                    book.Worksheets.List.Add(sheet)
                ElseIf sheet IsNot Nothing Then
                    sheet.Rows.Add(New List(Of Object)(line.Split(ControlChars.Tab)))
                Else
                    Throw New IO.InvalidDataException("Not a workbook: " & Filename)
                End If
            Next
            If sheet Is Nothing Then Throw New IO.InvalidDataException("Not a workbook: " & Filename)
            book.ActiveSheet = book.Worksheets.List(0)
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Name As String
        Friend ReadOnly FullName As String
        Public ReadOnly Property Worksheets As Sheets
        Public Property ActiveSheet As Worksheet

        Friend Sub New(owner As Application, bookName As String, path As String)
            App = owner
            Name = bookName
            FullName = path
            Worksheets = New Sheets(Me)
        End Sub

        Public Sub Save()
            WriteTo(FullName)
        End Sub

        Friend Sub Changed()
            If Not App.Visible Then Return
            IO.Directory.CreateDirectory(Application.ScreenFolder)
            WriteTo(IO.Path.Combine(Application.ScreenFolder, Name & ".txt"))
        End Sub

        Private Sub WriteTo(path As String)
            Dim text As New Text.StringBuilder
            For Each sheet As Worksheet In Worksheets.List
                text.AppendLine("[" & sheet.Name & "]")
                For Each row As List(Of Object) In sheet.Rows
                    text.AppendLine(String.Join(ControlChars.Tab, row.Select(Function(v) If(v Is Nothing, "", v.ToString()))))
                Next
            Next
            IO.File.WriteAllText(path, text.ToString())
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly book As Workbook
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Sub New(owner As Workbook)
            book = owner
        End Sub

        ''' <summary>Adds a sheet before the active one and makes it active.</summary>
        Public Function Add() As Worksheet
            Dim sheet As New Worksheet(book, "Sheet" & (List.Count + 1))
            List.Insert(If(book.ActiveSheet Is Nothing, 0, List.IndexOf(book.ActiveSheet)), sheet)
            book.ActiveSheet = sheet
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Rows As New List(Of List(Of Object))
        ''' <summary>
        ''' Friend and read-only here, whereas Excel's Worksheet.Name can be read and set by
        ''' callers.
        ''' </summary>
        Friend ReadOnly Name As String

        Friend Sub New(owner As Workbook, sheetName As String)
            Book = owner
            Name = sheetName
        End Sub

        Public ReadOnly Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Range
            Get
                Return New Range(Me, RowIndex, ColumnIndex)
            End Get
        End Property
    End Class

    ''' <summary>One cell (1-based row and column).</summary>
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly rowNumber As Integer
        Private ReadOnly columnNumber As Integer

        Friend Sub New(owner As Worksheet, row As Integer, column As Integer)
            sheet = owner
            rowNumber = row
            columnNumber = column
        End Sub

        ''' <summary>
        ''' Write-only here, so reading a cell, which Excel allows, does not compile against this
        ''' stub.
        ''' </summary>
        Public WriteOnly Property Value As Object
            Set(v As Object)
                While sheet.Rows.Count < rowNumber
                    sheet.Rows.Add(New List(Of Object))
                End While
                Dim row As List(Of Object) = sheet.Rows(rowNumber - 1)
                While row.Count < columnNumber
                    row.Add(Nothing)
                End While
                row(columnNumber - 1) = v
                sheet.Book.Changed()
            End Set
        End Property
    End Class

End Namespace
