' Groups shared helpers used across the program. These are WMI enumeration of Plug and Play
' devices, culture-invariant parsing and formatting of numbers and dates, tolerant floating-point
' comparisons, angle conversion, nearest chart-point lookup with a fixed graph palette, file
' deletion, and control of system sleep through SetThreadExecutionState. The class cannot be
' instantiated and keeps no mutable state; the palette list is filled once and only read. The two
' enumeration methods apply the same device-class filter and split matching devices by whether the
' DeviceID contains "108F", so a device lands in at most one of their results.
Option Strict On
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports SysIo = System.IO
Imports System.Reflection
Imports System.Management
Imports System.Text.RegularExpressions

Public Class Functions

    ' ----------------------------------------------------------------------------------------------------------------------
    ' 外部関数宣言
    ' ----------------------------------------------------------------------------------------------------------------------

    ' スリープ禁止および復活
    Private Declare Auto Function SetThreadExecutionState Lib "kernel32.dll" _
    (ByVal esFlags As Integer) As Integer

    ' 【list】
    ' 0x00000040 : ES_AWAYMODE_REQUIRED	スリープ中でも必要な処理をバックグラウンドで実行できるディスプレイの消灯や省電力モード(サスペンドやスタンバイ)に移行する事も辞さないモード
    ' 0x80000000 : ES_CONTINUOUS	他のフラグと共に指定する事により設定期間中有効となる。このフラグを指定しない場合は一回きりの適用となり、完了次第元の状態に戻る。
    ' 0x00000002 : ES_DISPLAY_REQUIRED	ディスプレイの電源を切ることを禁止する(スクリーンセーバーも無効になる)
    ' 0x00000001 : ES_SYSTEM_REQUIRED	システムのスリープを禁止する
    ' 0x00000004 : ES_USER_PRESENT	ユーザー操作が行われた事をシステムに通知する
    Enum EXECUTION_STATE As Integer
        ''' <summary>
        ''' The flags are combined with Or. Including ES_CONTINUOUS makes the setting last until the
        ''' next call from the same thread, which is how DisableSleepMode and EnableSleepMode work
        ''' as a pair.
        ''' </summary>
        ES_SYSTEM_REQUIRED = &H1       ' (1)
        ES_DISPLAY_REQUIRED = &H2      ' (2)
        ES_USER_PRESENT = &H4          ' (4)
        ES_AWAYMODE_REQUIRED = &H40    ' (64)
        ES_CONTINUOUS = &H80000000     ' (2147483648)
    End Enum

    ''' <summary>
    ''' Holds 26 colors indexed by graph color number 0 to 25. Being private, it is read only
    ''' through GraphColorToColor, which bounds-checks the index.
    ''' </summary>
    Private Shared GraphColorNoRGBColorList As New List(Of Color) From {
        Color.FromArgb(&H0, &H0, &H0),       ' 0 : 黒
        Color.FromArgb(&H84, &H0, &H0),      ' 1 : 赤
        Color.FromArgb(&H0, &H82, &H0),      ' 2 : 緑
        Color.FromArgb(&H0, &H0, &HFF),      ' 3 : 青
        Color.FromArgb(&HCE, &H65, &H52),    ' 4 : 橙
        Color.FromArgb(&H84, &H0, &H84),     ' 5 : 紫
        Color.FromArgb(&H84, &H82, &H0),     ' 6 : 
        Color.FromArgb(&HFE, &H28, &H0),     ' 7 : 
        Color.FromArgb(&H0, &HFF, &H0),      ' 8 : 
        Color.FromArgb(&H0, &HFF, &HFF),     ' 9 : 
        Color.FromArgb(&HFF, &H7D, &H21),    ' 10 : 
        Color.FromArgb(&HFA, &H0, &HFF),     ' 11 : 
        Color.FromArgb(&HFF, &HF7, &H0),     ' 12 : 
        Color.FromArgb(&HFF, &H7D, &H7B),    ' 13 : 
        Color.FromArgb(&H31, &HA2, &H6B),    ' 14 : 濃い緑
        Color.FromArgb(&H7B, &H7D, &HFF),    ' 15 : 
        Color.FromArgb(&HFF, &H9A, &H7B),    ' 16 : 
        Color.FromArgb(&H84, &H41, &H84),    ' 17 : 
        Color.FromArgb(&HFF, &HFF, &H7B),    ' 18 : 
        Color.FromArgb(&HFF, &HAA, &HA5),    ' 19 : 
        Color.FromArgb(&HA5, &HFF, &HA5),    ' 20 : 
        Color.FromArgb(&HA5, &HAA, &HFF),    ' 21 : 
        Color.FromArgb(&HFF, &HCB, &HA5),    ' 22 : 
        Color.FromArgb(&H84, &H65, &H84),    ' 23 : 
        Color.FromArgb(&HFF, &HFF, &HA5),    ' 24 : 
        Color.FromArgb(&HFF, &HFF, &HFF)     ' 25 : 白
    }

    ''' <summary>
    ''' A private constructor stops callers from creating instances, since every member is Shared.
    ''' </summary>
    Private Sub New()
        ' 作らせない
    End Sub

    ' 接続されているシリアルポートの列挙
    Public Shared Function EnumSerialPorts(ByRef SerialPortsDictionary As Dictionary(Of String, String)) As Integer
        ' The caller's dictionary is emptied first and refilled. Any exception during the WMI
        ' query, even one raised for a single device, leaves it empty rather than partly filled,
        ' and the method then returns 0.
        Try
            ' ディクショナリのクリア
            SerialPortsDictionary.Clear()

            ' Entities whose DeviceID contains "108F" anywhere are left to EnumUSBDevices. The
            ' match is case-sensitive.
            Dim ImpedanceAnalyzerRegEx As New Regex("108F")
            ' Takes the first COMn token in the Caption, ignoring case. For example, a caption
            ' ending "(COM3)" gives the key "COM3", and the stored value is the DeviceID.
            Dim ComPortRegex As New Regex("COM\d+", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Using PortsClass As New ManagementClass("Win32_PNPEntity")
            Using PortsCollection As ManagementObjectCollection = PortsClass.GetInstances()
            For Each ManagementObj As ManagementObject In PortsCollection
                ' Each ManagementObject is disposed at the end of its own iteration, whether it is
                ' skipped by Continue For or added.
                Using ManagementObj
                ' Or evaluates both operands, so every entity's DeviceID is run through the regex,
                ' even when the class GUID already differs. The GUID comparison ignores case.
                If (String.Compare(DirectCast(ManagementObj.GetPropertyValue("ClassGuid"), String), "{4D36E978-E325-11CE-BFC1-08002BE10318}", True) <> 0) Or _
                       (ImpedanceAnalyzerRegEx.IsMatch(DirectCast(ManagementObj.GetPropertyValue("DeviceID"), String))) Then
                    Continue For
                End If

                Dim MatchsComPort As Match = ComPortRegex.Match(DirectCast(ManagementObj.GetPropertyValue("Caption"), String))

                If MatchsComPort.Success Then
                    ' When two entities report the same COM name, the first one enumerated keeps
                    ' the entry.
                    If (Not SerialPortsDictionary.ContainsKey(MatchsComPort.Value)) Then
                        SerialPortsDictionary.Add(MatchsComPort.Value, DirectCast(ManagementObj.GetPropertyValue("DeviceID"), String))
                    End If
                End If
                End Using
            Next
            End Using
            End Using
        Catch ex As Exception
            ' ディクショナリのクリアーだけ
            SerialPortsDictionary.Clear()
        End Try

        Return SerialPortsDictionary.Count
    End Function

    ' 接続されているインピーダンスアナライザの列挙
    Public Shared Function EnumUSBDevices(ByRef USBDevicesDictionary As Dictionary(Of String, String)) As Integer

        ' Uses the same query and class filter as EnumSerialPorts but keeps only DeviceIDs
        ' containing "108F". These are keyed by DeviceID with the Caption as the value, and no COM
        ' name is required.
        Try
            ' ディクショナリのクリア
            USBDevicesDictionary.Clear()

            Using PortsClass As New ManagementClass("Win32_PNPEntity")
            Using PortsCollection As ManagementObjectCollection = PortsClass.GetInstances()
            Dim ImpedanceAnalyzerRegEx As New Regex("108F")
            For Each ManagementObj As ManagementObject In PortsCollection
                Using ManagementObj
                If (String.Compare(DirectCast(ManagementObj.GetPropertyValue("ClassGuid"), String), "{4D36E978-E325-11CE-BFC1-08002BE10318}", True) <> 0) Or _
                       (Not ImpedanceAnalyzerRegEx.IsMatch(DirectCast(ManagementObj.GetPropertyValue("DeviceID"), String))) Then
                    Continue For
                End If

                ' Add throws on a repeated DeviceID. The catch turns that into an empty dictionary
                ' and a count of 0.
                USBDevicesDictionary.Add(DirectCast(ManagementObj.GetPropertyValue("DeviceID"), String), _
                                         DirectCast(ManagementObj.GetPropertyValue("Caption"), String))
                End Using
            Next
            End Using
            End Using
        Catch ex As Exception
            ' ディクショナリのクリアーだけ
            USBDevicesDictionary.Clear()
        End Try

        Return USBDevicesDictionary.Count
    End Function

    ' 文字列をbyteに変換
    Public Shared Function StringToByte(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Byte
        Dim ConverResult As Byte = 0
        ' NumberStyles.Any with the invariant culture accepts whitespace, a sign, thousands
        ' separators, a decimal point and an exponent. For the integer converters "1,234"
        ' therefore reads as 1234 and "12.0" as 12, while "12.5" or an out-of-range value fails.
        ' On failure Result is False and 0 is returned. If Result is omitted, a parsed 0 cannot be
        ' told apart from a failure.
        Result = Byte.TryParse(StringValue, NumberStyles.Any, CultureInfo.InvariantCulture, ConverResult)

        Return ConverResult
    End Function

    ' 文字列をshortに変換
    Public Shared Function StringToShort(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Short
        Dim ConverResult As Short = 0
        Result = Short.TryParse(StringValue, NumberStyles.Any, CultureInfo.InvariantCulture, ConverResult)

        Return ConverResult
    End Function

    ' 文字列をintegerに変換
    Public Shared Function StringToInteger(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Int32
        Dim ConverResult As Int32 = 0
        Result = Int32.TryParse(StringValue, NumberStyles.Any, CultureInfo.InvariantCulture, ConverResult)

        Return ConverResult
    End Function

    ' 文字列をlongに変換
    Public Shared Function StringToLong(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Int64
        Dim ConverResult As Int64 = 0
        Result = Int64.TryParse(StringValue, NumberStyles.Any, CultureInfo.InvariantCulture, ConverResult)

        Return ConverResult
    End Function

    ' 文字列をsingleに変換
    Public Shared Function StringToSingle(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Single
        Dim ConverResult As Single = 0
        ' Exponent notation is also allowed, so "1e3" gives 1000. The decimal separator is always
        ' "." whatever the machine culture.
        Result = Single.TryParse(StringValue, NumberStyles.Any, CultureInfo.InvariantCulture, ConverResult)

        Return ConverResult
    End Function

    ' 文字列をdoubleに変換
    Public Shared Function StringToDouble(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Double
        Dim ConverResult As Double = 0
        Result = Double.TryParse(StringValue, NumberStyles.Any, CultureInfo.InvariantCulture, ConverResult)

        Return ConverResult
    End Function

    ' 文字列をdecimalに変換
    Public Shared Function StringToDecimal(ByVal StringValue As String, Optional ByRef Result As Boolean = False) As Decimal
        Dim ConverResult As Decimal = 0
        Result = Decimal.TryParse(StringValue, NumberStyles.Any, CultureInfo.InvariantCulture, ConverResult)

        Return ConverResult
    End Function

    ' 文字列をDateTimeに変換
    Public Shared Function StringToDateTime(ByVal StringValue As String, ByVal Format As String, Optional ByRef Result As Boolean = False) As DateTime
        Dim ConvertResult As DateTime = New DateTime(0)
        ' The text must match Format exactly, apart from extra inner whitespace. On failure Result
        ' is False and the returned value equals DateTime.MinValue.
        Result = DateTime.TryParseExact(StringValue, Format, CultureInfo.InvariantCulture, DateTimeStyles.AllowInnerWhite, ConvertResult)

        Return ConvertResult
    End Function

    ' byte変数を文字列に変換
    Public Shared Function ValueToString(ByVal ByteValue As Byte, ByVal Format As String) As String
        ' Formatting uses the invariant culture in this and the other formatted overloads, so
        ' output does not depend on the machine's regional settings.
        Return ByteValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function

    ' short変数を文字列に変換
    Public Shared Function ValueToString(ByVal ShortValue As Short, ByVal Format As String) As String
        Return ShortValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function

    ' integer変数を文字列に変換
    Public Shared Function ValueToString(ByVal IntegerValue As Int32, ByVal Format As String) As String
        Return IntegerValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function

    ' long変数を文字列に変換
    Public Shared Function ValueToString(ByVal LongValue As Int64, ByVal Format As String) As String
        Return LongValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function

    ' single変数を文字列に変換
    Public Shared Function ValueToString(ByVal SingleValue As Single, ByVal Format As String) As String
        Return SingleValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function

    ' double変数を文字列に変換
    Public Shared Function ValueToString(ByVal DoubleValue As Double, ByVal Format As String) As String
        ' For example, 1234.5 with "N2" gives "1,234.50" on any machine, with "." always as the
        ' decimal separator.
        Return DoubleValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function

    ' decimal変数を文字列に変換
    Public Shared Function ValueToString(ByVal DecimalValue As Decimal, ByVal Format As String) As String
        Return DecimalValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function

    ' stringbuilder変数を文字列に変換
    Public Shared Function ValueToString(ByVal BuilderValue As StringBuilder) As String
        ' Unlike the formatted overloads, this passes no culture, and a Nothing argument throws
        ' NullReferenceException.
        Return BuilderValue.ToString()
    End Function

    ' object変数を文字列に変換
    Public Shared Function ValueToString(ByVal ObjectValue As Object) As String
        Return ObjectValue.ToString()
    End Function

    ' DateTime変数を文字列に変換
    Public Shared Function ValueToString(ByVal DateTimeValue As DateTime, ByVal Format As String) As String
        Return DateTimeValue.ToString(Format, CultureInfo.InvariantCulture)
    End Function


    ' 範囲内（計算誤差範囲内）
    Public Shared Function IsInsideRange(ByVal Value As Double, ByVal Minimum As Double, ByVal Maximum As Double) As Boolean
        ' Values exactly on a bound count as inside. The 1e-16 margin only changes the result near
        ' zero, because adding 1e-16 to a Double of magnitude about 1 or more leaves it unchanged.
        ' A NaN Value makes both comparisons False, so it is reported inside.
        Return Not (((Value + 0.0000000000000001) < Minimum) Or ((Value - 0.0000000000000001) > Maximum))
    End Function

    ' 範囲内（計算誤差範囲内）
    Public Shared Function IsInsideRange(ByVal Value As Single, ByVal Minimum As Single, ByVal Maximum As Single) As Boolean
        ' The 1e-16F margin is far below Single precision except near zero, so in practice this is
        ' an inclusive range check.
        Return Not (((Value + 0.0000000000000001F) < Minimum) Or ((Value - 0.0000000000000001F) > Maximum))
    End Function

    ' 値が等しい（計算誤差範囲内）
    Public Shared Function IsEqual(ByVal Value1 As Double, ByVal Value2 As Double) As Boolean
        ' The tolerance is 1e-16 or one rounding step of the larger value, whichever is larger:
        ' 0.1 + 0.2 and 0.3 count as equal, and so do 1.1 + 2.2 and 3.3. NaN never equals anything.
        Return Math.Abs(Value1 - Value2) <= Math.Max(0.0000000000000001, Math.Max(Math.Abs(Value1), Math.Abs(Value2)) * 2.2204460492503131E-16)
    End Function

    ' 値が等しい（計算誤差範囲内）
    Public Shared Function IsEqual(ByVal Value1 As Single, ByVal Value2 As Single) As Boolean
        ' Follows the same rule as the Double version, using the Single rounding step
        ' 1.1920929E-07. For example, 1.0F and 1.0000001F differ by about 1.19E-07 and compare
        ' equal.
        Return Math.Abs(Value1 - Value2) <= Math.Max(0.0000000000000001F, Math.Max(Math.Abs(Value1), Math.Abs(Value2)) * 1.1920929E-07F)
    End Function

    ' 角度（度）から角度（ラジアン）に変換。
    Public Shared Function DegreeToRadian(ByVal Degree As Double) As Double
        ' For example, 180 gives Math.PI and 90 gives about 1.5708.
        Return Math.PI / 180 * Degree
    End Function

    ' 角度（ラジアン）から角度（度）に変換。
    Public Shared Function RadianToDegree(ByVal Radian As Double) As Double
        Return 180 / Math.PI * Radian
    End Function

    ' アプリのディレクトリを取得
    Public Shared Function GetAppPath() As String
        ' Location is the file of the assembly that contains this class. The result is therefore
        ' that file's folder, not the current working directory.
        Return SysIo.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>
    ''' Performs a linear scan for the point whose XValue is closest to XPosition. The strict &lt;
    ''' keeps the first of equally distant points: for X values 1, 3, 5 and XPosition 4, the diffs
    ''' are 3, 1, 1, so the point at 3 is returned. An empty collection returns Nothing, and a point
    ''' with a NaN XValue is never chosen.
    ''' </summary>
    Public Shared Function SearchNearlyDataPoint(ByRef DataPointList As DataPointCollection, ByVal XPosition As Double) As DataPoint
        Dim MinDiff As Double = Double.MaxValue
        Dim Diff As Double
        Dim BestPoint As DataPoint = Nothing

        For Each Point As DataPoint In DataPointList
            Diff = Math.Abs(XPosition - Point.XValue)

            If Diff < MinDiff Then
                BestPoint = Point
                MinDiff = Diff
            End If
        Next

        Return BestPoint
    End Function

    ' グラフ色指定に入らない文字列指定された色の定義
    Public Shared Function GraphColorToColor(GraphColorNo As Integer) As System.Drawing.Color
        ' Valid numbers are 0 to 25. Anything else, such as -1 or 30, falls back to entry 0,
        ' black.
        If GraphColorNo >= 0 And GraphColorNo < GraphColorNoRGBColorList.Count Then
            Return GraphColorNoRGBColorList(GraphColorNo)
        Else
            Return GraphColorNoRGBColorList(0)
        End If
    End Function

    Public Shared Function DeleteFile(FileName As String) As Boolean
        ' The FileInfo is built outside the Try, so an empty or malformed path throws to the
        ' caller instead of returning False.
        Dim TargetFile As New SysIo.FileInfo(FileName)
        ' A file that does not exist counts as success, so the method returns True.
        Dim ReturnValue As Boolean = True
        Try
            ' Check Exist
            If TargetFile.Exists() Then
                ' read only delete
                If (TargetFile.Attributes And SysIo.FileAttributes.ReadOnly) = SysIo.FileAttributes.ReadOnly Then
                    ' The read-only flag is cleared first because FileInfo.Delete refuses a
                    ' read-only file. Setting Normal also drops other attributes, which does not
                    ' matter because the file is removed next.
                    TargetFile.Attributes = SysIo.FileAttributes.Normal
                End If

                ' delete file
                TargetFile.Delete()
            End If
        Catch ex As Exception
            ' Any failure during the attribute change or the delete returns False, with no detail
            ' kept.
            ReturnValue = False
        End Try

        Return ReturnValue
    End Function

    ' スリープ状態禁止
    Public Shared Function DisableSleepMode() As Integer
        ' Returns the previous execution state reported by Windows, or 0 if the call fails.
        ' Passing that value to SetSleepMode restores it. The state belongs to the calling thread,
        ' so the matching restore must run on the same thread.
        Return SetThreadExecutionState(EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS)
    End Function

    ' スリープ状態切替
    Public Shared Sub SetSleepMode(ByVal State As Integer)
        ' State is passed through unchanged, and the API's return value is discarded.
        SetThreadExecutionState(State)
    End Sub

    ' スリープ状態を復旧
    Public Shared Sub EnableSleepMode()
        ' ES_CONTINUOUS alone clears the system-required flag set by DisableSleepMode, so the
        ' normal idle sleep timer applies again.
        SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS)
    End Sub

    ' byte変数を文字列に変換
    Public Shared Function ValueCStr(ByVal ByteValue As Byte) As String
        Return ByteValue.ToString(CultureInfo.InvariantCulture)
    End Function

    ' short変数を文字列に変換
    Public Shared Function ValueCStr(ByVal ShortValue As Short) As String
        Return ShortValue.ToString(CultureInfo.InvariantCulture)
    End Function

    ' integer変数を文字列に変換
    Public Shared Function ValueCStr(ByVal IntegerValue As Int32) As String
        Return IntegerValue.ToString(CultureInfo.InvariantCulture)
    End Function

    ' long変数を文字列に変換
    Public Shared Function ValueCStr(ByVal LongValue As Int64) As String
        Return LongValue.ToString(CultureInfo.InvariantCulture)
    End Function

    ' single変数を文字列に変換
    Public Shared Function ValueCStr(ByVal SingleValue As Single) As String
        Return SingleValue.ToString(CultureInfo.InvariantCulture)
    End Function

    ' double変数を文字列に変換
    Public Shared Function ValueCStr(ByVal DoubleValue As Double) As String
        ' Default formatting with the invariant culture: 0.5 always gives "0.5", never a
        ' culture-dependent "0,5".
        Return DoubleValue.ToString(CultureInfo.InvariantCulture)
    End Function

    ' decimal変数を文字列に変換
    Public Shared Function ValueCStr(ByVal DecimalValue As Decimal) As String
        Return DecimalValue.ToString(CultureInfo.InvariantCulture)
    End Function

    ' object変数を文字列に変換
    Public Shared Function ValueCStr(ByVal ObjectValue As Object) As String
        ' Uses the object's own ToString with no culture, and a Nothing argument throws
        ' NullReferenceException.
        Return ObjectValue.ToString()
    End Function
End Class
