' Reads and writes typed values in one INI file through the Windows profile functions in kernel32.
' The path is held in FileName, set by a constructor or SetParameter. Every getter and setter goes
' straight to the file with no caching, so each call sees the file's current contents. Numbers and
' dates are written as invariant-culture text in the form the matching getter parses. The Single,
' Double and Date getters return the supplied default when the stored text cannot be parsed.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Globalization
Public Class InitialFile

    ''' <summary>
    ''' Empty until a constructor or SetParameter sets it. A name without a full path is looked up
    ''' by Windows in the Windows directory, not the current directory.
    ''' </summary>
    Private FileName As String = ""
    ' -------------------------------------------------------------------
    ' APIDLL の指定
    ' -------------------------------------------------------------------
    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileString", CharSet:=CharSet.Auto)>
    Private Shared Function GetPrivateProfileString(ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString As StringBuilder, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32.DLL", EntryPoint:="WritePrivateProfileString", CharSet:=CharSet.Auto)>
    Private Shared Function WritePrivateProfileString(ByVal lpAppName As String, _
       ByVal lpKeyName As String, _
       ByVal lpString As String, _
       ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileInt", CharSet:=CharSet.Auto)>
    Private Shared Function GetPrivateProfileInt(ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal nDefault As Integer, _
        ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileSection", CharSet:=CharSet.Auto)>
    Private Shared Function GetPrivateProfileSection(ByVal lpAppName As String, _
        ByVal lpReturnedString As String, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer
    End Function

    <DllImport("KERNEL32.DLL", EntryPoint:="WritePrivateProfileSection", CharSet:=CharSet.Auto)>
    Private Shared Function WritePrivateProfileSection(ByVal lpAppName As String, _
        ByVal lpString As String, _
        ByVal lpFileName As String) As Boolean
    End Function

    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileSectionNames", CharSet:=CharSet.Auto)>
    Private Shared Function GetPrivateProfileSectionNames(ByVal lpszReturnBuffer As String, _
        ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer
    End Function

    Sub New()
        FileName = ""
    End Sub

    Sub New(ByVal FileName As String)
        Me.FileName = FileName
    End Sub

    Public Sub SetParameter(ByVal FileName As String)
        Me.FileName = FileName
    End Sub

    Public Function GetBool(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As Boolean) As Boolean
        ' CInt(True) is -1 in VB, so the default reaches the API as 1 or 0. Any nonzero integer
        ' stored in the file reads as True.
        Return GetPrivateProfileInt(SectionName, KeyName, (CInt(DefaultValue) * -1), FileName) <> 0
    End Function

    Public Function GetInteger(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As Integer) As Integer
        Return GetPrivateProfileInt(SectionName, KeyName, DefaultValue, FileName)
    End Function

    Public Function GetString(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim RetBuf As New StringBuilder

        ' Values longer than the 4096-character buffer come back truncated. A missing key yields
        ' DefaultValue copied into the buffer.
        RetBuf.Capacity = 4096

        GetPrivateProfileString(SectionName, KeyName, DefaultValue, RetBuf, RetBuf.Capacity, FileName)

        Return RetBuf.ToString()
    End Function

    Public Function GetSingle(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As Single) As Single
        Dim RetBuf As New StringBuilder
        Dim Result As Single

        RetBuf.Capacity = 4096

        ' The default is handed to the API as invariant text, so a missing key parses back to the
        ' default. A value that is present but unparsable also returns DefaultValue.
        GetPrivateProfileString(SectionName, KeyName, DefaultValue.ToString(CultureInfo.InvariantCulture), RetBuf, RetBuf.Capacity, FileName)

        If Single.TryParse(RetBuf.ToString(), NumberStyles.Any, CultureInfo.InvariantCulture, Result) Then
            Return Result
        Else
            Return DefaultValue
        End If
    End Function

    Public Function GetDouble(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As Double) As Double
        Dim RetBuf As New StringBuilder
        Dim Result As Double

        RetBuf.Capacity = 4096

        GetPrivateProfileString(SectionName, KeyName, DefaultValue.ToString(CultureInfo.InvariantCulture), RetBuf, RetBuf.Capacity, FileName)

        If Double.TryParse(RetBuf.ToString(), NumberStyles.Any, CultureInfo.InvariantCulture, Result) Then
            Return Result
        Else
            Return DefaultValue
        End If
    End Function

    Public Function GetDateTime(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As Date) As Date
        Dim RetBuf As New StringBuilder
        Dim Result As Date

        RetBuf.Capacity = 4096

        ' Stored text must use exactly the yyyy-MM-dd HH:mm:ss form that SetDateTime writes, so
        ' seconds are the finest unit kept.
        GetPrivateProfileString(SectionName, KeyName, DefaultValue.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), RetBuf, RetBuf.Capacity, FileName)

        Dim CultureParser As New CultureInfo("en")

        ' In the pattern, ":" stands for the culture's time separator, set below to ":" so the
        ' stored text matches. The "-" is a literal, so the DateSeparator setting has no effect on
        ' this pattern.
        CultureParser.DateTimeFormat.DateSeparator = "/"
        CultureParser.DateTimeFormat.TimeSeparator = ":"

        If DateTime.TryParseExact(RetBuf.ToString(), "yyyy-MM-dd HH:mm:ss", CultureParser, DateTimeStyles.AllowInnerWhite, Result) Then
            Return Result
        Else
            Return DefaultValue
        End If
    End Function

    Public Function GetSection(ByVal SectionName As String) As List(Of KeyValuePair(Of String, String))
        Dim RetBuf As String = "".PadRight(65536, CChar(vbNullChar))
        Dim KeyValueList As New List(Of KeyValuePair(Of String, String))
        Dim Lines As String() = Nothing
        Dim Values As String() = Nothing

        ' The API fills the buffer with NUL-separated "key=value" entries, and the trailing NULs
        ' are trimmed before splitting.
        GetPrivateProfileSection(SectionName, RetBuf, RetBuf.Length, FileName)
        Lines = RetBuf.TrimEnd(CChar(vbNullChar)).Split(CChar(vbNullChar))

        For Each Line As String In Lines
            ' Splitting into at most two parts cuts at the first "=", so "a=b=c" gives key "a" and
            ' value "b=c". Entries without "=", including the single empty entry of an empty
            ' section, are dropped.
            Values = Line.Split(New Char() {CChar("=")}, 2)

            If Values.Length >= 2 Then
                KeyValueList.Add(New KeyValuePair(Of String, String)(Values(0), Values(1)))
            End If
        Next

        Return KeyValueList
    End Function

    Public Function GetSectionNames() As List(Of String)
        Dim Lines As String = "".PadRight(65536, CChar(vbNullChar))
        Dim Sections As New List(Of String)

        GetPrivateProfileSectionNames(Lines, Lines.Length, FileName)

        ' Unlike GetSection, nothing is filtered here, so a file with no sections yields a list
        ' holding one empty string.
        For Each Line As String In Lines.TrimEnd(CChar(vbNullChar)).Split(CChar(vbNullChar))
            Sections.Add(Line)
        Next

        Return Sections
    End Function

    Public Sub SetBool(ByVal SectionName As String, ByVal KeyName As String, ByVal Value As Boolean)
        ' Writes "1" for True and "0" for False, which GetBool reads back as nonzero or zero.
        WritePrivateProfileString(SectionName, KeyName, (CInt(Value) * -1).ToString(CultureInfo.InvariantCulture), FileName)
    End Sub

    Public Sub SetInteger(ByVal SectionName As String, ByVal KeyName As String, ByVal Value As Integer)
        WritePrivateProfileString(SectionName, KeyName, Value.ToString(CultureInfo.InvariantCulture), FileName)
    End Sub

    Public Sub SetString(ByVal SectionName As String, ByVal KeyName As String, ByVal Value As String)
        ' Passing Nothing as Value deletes the key, and Nothing as KeyName deletes the whole
        ' section, following the profile API's handling of null arguments.
        WritePrivateProfileString(SectionName, KeyName, Value, FileName)
    End Sub

    Public Sub SetSingle(ByVal SectionName As String, ByVal KeyName As String, ByVal Value As Single)
        WritePrivateProfileString(SectionName, KeyName, Value.ToString(CultureInfo.InvariantCulture), FileName)
    End Sub

    Public Sub SetDouble(ByVal SectionName As String, ByVal KeyName As String, ByVal Value As Double)
        WritePrivateProfileString(SectionName, KeyName, Value.ToString(CultureInfo.InvariantCulture), FileName)
    End Sub

    Public Sub SetDateTime(ByVal SectionName As String, ByVal KeyName As String, ByVal Value As Date)
        ' Milliseconds are dropped, so a value read back through GetDateTime can differ from the
        ' original by less than one second.
        WritePrivateProfileString(SectionName, KeyName, Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), FileName)
    End Sub

    Public Sub SetSection(ByVal SectionName As String, ByVal Value As List(Of KeyValuePair(Of String, String)))
        Dim DataString As String = ""

        For Each Line As KeyValuePair(Of String, String) In Value
            ' Each entry ends in a NUL, and one more NUL closes the list, which is the layout
            ' WritePrivateProfileSection expects. The section's existing lines are replaced, so
            ' keys missing from Value are removed.
            DataString += Line.Key + "=" + Line.Value + vbNullChar
        Next

        DataString += vbNullChar

        WritePrivateProfileSection(SectionName, DataString, FileName)
    End Sub


End Class
