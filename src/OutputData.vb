Module OutputData
    Enum _SAVEFILETYPE
        EXCEL_new = 0
        EXCEL = 1
        CSV = 2
    End Enum
    Public Function OpenStream(ByVal FileType As Integer) As Boolean
        Return False
    End Function
    Public Function OutputStreamLine(ByVal line As String) As Boolean
        Return False
    End Function
    Public Sub CloseStream()
    End Sub
End Module
