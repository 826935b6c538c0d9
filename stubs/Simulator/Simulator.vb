' STAND-IN for an IM758X impedance analyzer, not the real instrument. A TCP server on 127.0.0.1
' that answers the commands the program sends (see shared SIMULATOR.md), keeps its settings across
' connections and measures a simulated series R-L-C part at the set frequency and level.
' Run: mono Simulator.exe PORT [--model IM7581]
Module Program

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Gate As New Object
    Private ReadOnly ParNames() As String = {"OFF", "Z", "Y", "PHASE", "RS", "RP", "CS", "CP", "D", "G", "X", "LS", "LP", "Q", "B", "V", "I"}
    Private ReadOnly Sources() As String = {"FREQUENCY", "POWER", "V", "I"}

    ' The simulated part.
    Private Const PartR As Double = 5.0, PartL As Double = 0.00000001, PartC As Double = 0.00000000001

    ''' <summary>One sweep list per sweep source.</summary>
    Private Class SweepList
        Public Start, [Stop], Interval As Double
        Public N As Integer
        Public Scale As String
    End Class

    ' Identity and model limits
    Private Model As String = "IM7581"
    Private FreqMin As Double = 100000.0, FreqMax As Double = 300000000.0
    Private PowMax As Double = 7, VoltMax As Double = 1.001, CurrMax As Double = 0.02002

    ' Settings
    Private Esr As Integer
    Private Mode, MeasVal, Lev, Trig, Speed, Sso, SweSource, SweTrig, Segm, Colors(), FormData, FormLong, Head, MeasItem As String
    Private Par As Dictionary(Of String, String())
    Private Freq, Pow, Volt, Curr, TrigDelay, SsoWait, PointDelay As Double
    Private Aver As Integer
    Private Lists As Dictionary(Of String, SweepList)

    Sub Main(args() As String)
        Dim port As Integer = Integer.Parse(args(0))
        For i As Integer = 1 To args.Length - 2
            If args(i) = "--model" Then Model = args(i + 1)
        Next
        Select Case Model
            Case "IM7580A" : FreqMin = 1000000.0
            Case "IM7583", "IM7585", "IM7587"
                FreqMin = 1000000.0 : PowMax = 1 : VoltMax = 0.502 : CurrMax = 0.01004
                FreqMax = If(Model = "IM7583", 600000000.0, If(Model = "IM7585", 1300000000.0, 3000000000.0))
        End Select
        Reset()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Instrument stand-in " & Model & " on 127.0.0.1:" & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Reset()
        Esr = 0 : Mode = "LCR" : MeasVal = "18" : Lev = "P" : Trig = "INTERNAL" : Speed = "MEDIUM" : Sso = "OFF"
        SweSource = "FREQUENCY" : SweTrig = "SEQUENTIAL" : Segm = "OFF" : Colors = {"1", "2", "3", "4"}
        FormData = "ASCII" : FormLong = "OFF" : Head = "OFF" : MeasItem = "0,0"
        Par = New Dictionary(Of String, String()) From {{"LCR", {"Z", "OFF", "PHASE", "OFF"}}, {"ANALYZER", {"Z", "OFF", "PHASE", "OFF"}}}
        Freq = 1000000.0 : Pow = 0 : Volt = 0.5 : Curr = 0.01 : TrigDelay = 0 : SsoWait = 0 : PointDelay = 0 : Aver = 1
        Lists = New Dictionary(Of String, SweepList) From {
            {"FREQUENCY", New SweepList With {.Start = FreqMin, .Stop = FreqMax, .N = 101, .Scale = "LOG"}},
            {"POWER", New SweepList With {.Start = -40, .Stop = PowMax, .N = 48, .Scale = "LINEAR"}},
            {"V", New SweepList With {.Start = 0.004, .Stop = VoltMax, .N = 101, .Scale = "LINEAR"}},
            {"I", New SweepList With {.Start = 0.0001, .Stop = CurrMax, .N = 101, .Scale = "LINEAR"}}}
    End Sub

    ''' <summary>Reads CR/LF-terminated lines, runs each ;-separated command, writes one reply per query.</summary>
    Private Sub Serve(client As TcpClient)
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim buf(65535) As Byte, pending As String = ""
                Do
                    Dim n As Integer = stream.Read(buf, 0, buf.Length)
                    If n <= 0 Then Exit Do
                    pending &= Encoding.GetEncoding(28591).GetString(buf, 0, n)
                    Dim k As Integer = pending.IndexOfAny({ChrW(13), ChrW(10)})
                    While k >= 0
                        Dim line As String = pending.Substring(0, k)
                        pending = pending.Substring(k + 1)
                        For Each part As String In line.Split(";"c)
                            If part.Trim() = "" Then Continue For
                            Dim reply As Byte()
                            SyncLock Gate
                                reply = Execute(part.Trim())
                            End SyncLock
                            If reply IsNot Nothing Then stream.Write(reply, 0, reply.Length)
                        Next
                        k = pending.IndexOfAny({ChrW(13), ChrW(10)})
                    End While
                Loop
            End Using
        Catch ex As IO.IOException
        Catch ex As SocketException
        End Try
    End Sub

    ''' <summary>Short form of one header word: its first four letters, three if the fourth is a vowel.</summary>
    Private Function ShortForm(word As String) As String
        If word.StartsWith("PAR") AndAlso word.Length > 3 AndAlso Char.IsDigit(word(word.Length - 1)) Then Return "PAR" & word(word.Length - 1)
        If word.StartsWith("NUMB") Then Return "NUM"
        Dim s As String = If(word.Length > 4, word.Substring(0, 4), word)
        If s.Length = 4 AndAlso "AEIOU".IndexOf(s(3)) >= 0 Then s = s.Substring(0, 3)
        Return s
    End Function

    ''' <summary>The entry of words that arg names (exactly, or in long/short form), else Nothing.</summary>
    Private Function Word(arg As String, ParamArray words() As String) As String
        arg = arg.ToUpperInvariant()
        For Each w As String In words
            If w = arg Then Return w
        Next
        For Each w As String In words
            If ShortForm(w) = ShortForm(arg) Then Return w
        Next
        Return Nothing
    End Function

    Private Function Num(s As String, ByRef v As Double) As Boolean
        Return Double.TryParse(s, NumberStyles.Float, Inv, v)
    End Function

    Private Function Txt(v As Double) As String
        Return v.ToString("G10", Inv)
    End Function

    ''' <summary>Runs one command; returns the reply bytes with CRLF, or Nothing for none.</summary>
    Private Function Execute(cmd As String) As Byte()
        Dim sp As Integer = cmd.IndexOf(" "c)
        Dim head As String = If(sp < 0, cmd, cmd.Substring(0, sp)).ToUpperInvariant().TrimStart(":"c)
        Dim arg As String = If(sp < 0, "", cmd.Substring(sp + 1).Trim())
        Dim args() As String = arg.Split(","c)
        For i As Integer = 0 To args.Length - 1
            args(i) = args(i).Trim()
        Next
        Dim isQuery As Boolean = head.EndsWith("?")
        Dim parts() As String = head.TrimEnd("?"c).Split(":"c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = ShortForm(parts(i))
        Next
        Dim key As String = String.Join(":", parts)
        Dim reply As String = Nothing
        Dim ok As Boolean = True
        Dim v As Double
        Dim w As String
        Select Case key
            ' All four fields are fixed text apart from the model. The first field is SIM and the
            ' serial and version never change, whereas a real instrument reports its own maker,
            ' serial and firmware in these IEEE 488.2 fields.
            Case "*IDN" : reply = "SIM," & Model & ",123456,V1.00"
            Case "*ESR" : reply = Esr.ToString() : Esr = 0
            ' Reset also sets Esr to 0, so *RST empties the event register here. Under IEEE 488.2,
            ' *RST leaves the status registers as they are.
            Case "*RST" : Reset()
            ' Accepted and does nothing here, whereas *TRG under IEEE 488.2 triggers the device.
            Case "*TRG"
            Case "TRAN:TERM" : reply = "0"
            Case "FORM:DAT", "FORM:LONG", "HEAD"
                w = Word(arg, If(key = "FORM:DAT", {"ASCII", "REAL"}, {"ON", "OFF"}))
                If isQuery Then
                    reply = If(key = "HEAD", Head, If(key = "FORM:LONG", FormLong, FormData))
                ElseIf w Is Nothing Then
                    ok = False
                ElseIf key = "HEAD" Then
                    Head = w
                ElseIf key = "FORM:LONG" Then
                    FormLong = w
                Else
                    FormData = w
                End If
            Case "MOD"
                w = Word(arg, "LCR", "ANALYZER")
                If isQuery Then reply = Mode Else If w Is Nothing Then ok = False Else Mode = w
            Case "MEAS:ITEM"
                If isQuery Then reply = MeasItem Else If args.Length = 2 AndAlso Num(args(0), v) AndAlso Num(args(1), v) Then MeasItem = arg Else ok = False
            Case "MEAS:VAL"
                If isQuery Then reply = MeasVal Else If Num(arg, v) AndAlso v >= 0 AndAlso v <= 255 Then MeasVal = CInt(v).ToString() Else ok = False
            Case "PAR1", "PAR2", "PAR3", "PAR4"
                Dim slot As Integer = CInt(key.Substring(3)) - 1
                w = Word(arg, ParNames)
                If isQuery Then
                    reply = Par(Mode)(slot)
                ElseIf w Is Nothing OrElse (Mode = "LCR" AndAlso Array.IndexOf(ParNames, w) > 14) Then
                    ok = False
                Else
                    Par(Mode)(slot) = w
                End If
            Case "FREQ"
                If isQuery Then reply = Txt(Freq) Else ok = SetNum(arg, FreqMin, FreqMax, Freq)
            Case "LEV"
                w = Word(arg, "P", "V", "I")
                If isQuery Then reply = Lev Else If w Is Nothing Then ok = False Else Lev = w
            Case "LEV:POW"
                If isQuery Then reply = Txt(Pow) Else ok = SetNum(arg, -40, PowMax, Pow)
            Case "LEV:VOLT"
                If isQuery Then reply = Txt(Volt) Else ok = SetNum(arg, 0.004, VoltMax, Volt)
            Case "LEV:CURR"
                If isQuery Then reply = Txt(Curr) Else ok = SetNum(arg, 0.00009, CurrMax, Curr)
            Case "TRIG"
                w = Word(arg, "INTERNAL", "EXTERNAL")
                If isQuery Then reply = Trig Else If w Is Nothing Then ok = False Else Trig = w
            Case "SPE"
                w = Word(arg, "FAST", "MEDIUM", "SLOW", "SLOW2")
                If isQuery Then reply = Speed Else If w Is Nothing Then ok = False Else Speed = w
            Case "AVER"
                If isQuery Then
                    reply = Aver.ToString()
                ElseIf arg.ToUpperInvariant() = "OFF" Then
                    Aver = 1
                ElseIf Num(arg, v) AndAlso v >= 1 AndAlso v <= 256 Then
                    Aver = CInt(v)
                Else
                    ok = False
                End If
            Case "TRIG:DEL"
                If isQuery Then reply = Txt(TrigDelay) Else ok = SetNum(arg, 0, 9, TrigDelay)
            Case "SSO"
                w = Word(arg, "ON", "OFF")
                If isQuery Then reply = Sso Else If w Is Nothing Then ok = False Else Sso = w
            Case "SSO:WAIT"
                If isQuery Then reply = Txt(SsoWait) Else ok = SetNum(arg, 0, 9, SsoWait)
            Case "SWE:MAIN:SOUR"
                w = Word(arg, Sources)
                If isQuery Then reply = SweSource Else If w Is Nothing Then ok = False Else SweSource = w
            Case "SWE:TRIG"
                w = Word(arg, "SEQUENTIAL", "REPEAT", "STEP")
                If isQuery Then reply = SweTrig Else If w Is Nothing Then ok = False Else SweTrig = w
            Case "SWE:PDEL"
                If isQuery Then reply = Txt(PointDelay) Else ok = SetNum(arg, 0, 9, PointDelay)
            Case "SEGM"
                ' Segment sweeps are not simulated; only OFF is accepted.
                If isQuery Then reply = Segm Else ok = (Word(arg, "OFF") IsNot Nothing)
            Case "GRAP:COL"
                Dim k As Double
                If Not isQuery OrElse args.Length <> 2 OrElse Not Num(args(1), k) OrElse k < 1 OrElse k > 4 Then ok = False Else reply = Colors(CInt(k) - 1)
            Case "GRAP:SCAL"
                If isQuery Then reply = Lists(SweSource).Scale Else ok = False
            Case "GRAP:AUT"
            Case "LIST:STAR:STOP", "LIST:CENT", "LIST:STAR:STEP", "LIST:INT"
                If isQuery Then reply = ListReply(key, Lists(SweSource)) Else ok = SetList(key, args)
            Case "MON"
                Dim z As Double = Impedance(Freq)(0)
                Dim volts As Double = LevelVolts(Lev, If(Lev = "P", Pow, If(Lev = "V", Volt, Curr)), z)
                reply = volts.ToString("0.00000E+00", Inv) & "," & (volts / z).ToString("0.00000E+00", Inv)
            Case "MEAS"
                reply = If(Mode = "LCR", MeasureLcr(), MeasureSweep())
            Case "HCOP:DAT"
                w = Word(arg, "COLOR", "MONOCHROME")
                If isQuery AndAlso w IsNot Nothing Then
                    Dim img As Byte() = HardCopy(w = "MONOCHROME")
                    Dim len As String = img.Length.ToString()
                    Dim hdr As Byte() = Encoding.ASCII.GetBytes("#" & len.Length & len)
                    Dim all(hdr.Length + img.Length + 1) As Byte
                    hdr.CopyTo(all, 0)
                    img.CopyTo(all, hdr.Length)
                    all(all.Length - 2) = 13 : all(all.Length - 1) = 10
                    Return all
                End If
                ok = False
            Case Else
                Console.Error.WriteLine("unknown header: " & cmd)
                Esr = Esr Or 32
                Return Nothing
        End Select
        If Not ok Then
            Console.Error.WriteLine("bad argument: " & cmd)
            Esr = Esr Or 16
            Return Nothing
        End If
        If reply Is Nothing OrElse Not isQuery Then Return Nothing
        Return Encoding.ASCII.GetBytes(reply & vbCrLf)
    End Function

    Private Function SetNum(arg As String, min As Double, max As Double, ByRef target As Double) As Boolean
        Dim v As Double
        If Not Num(arg, v) OrElse v < min OrElse v > max Then Return False
        target = v
        Return True
    End Function

    Private Function Bounds(source As String) As Double()
        Select Case source
            Case "POWER" : Return {-40, PowMax}
            Case "V" : Return {0.004, VoltMax}
            Case "I" : Return {0.00009, CurrMax}
        End Select
        Return {FreqMin, FreqMax}
    End Function

    ''' <summary>:LIST:STAR:STOP a,b,n,scale / :LIST:CENT c,s,n / :LIST:STAR:STEP a,st,n / :LIST:INT p,i,n</summary>
    Private Function SetList(key As String, a() As String) As Boolean
        Dim x, y, n As Double
        If a.Length < 3 OrElse Not Num(a(0), x) OrElse Not Num(a(1), y) OrElse Not Num(a(2), n) Then Return False
        If n < 1 OrElse n > 801 OrElse n <> Math.Floor(n) Then Return False
        Dim start As Double = x, [stop] As Double = y, interval As Double = 0
        Dim scale As String = Lists(SweSource).Scale
        Select Case key
            Case "LIST:STAR:STOP"
                If a.Length > 3 Then scale = Word(a(3), "LOG", "LINEAR")
                If scale Is Nothing Then Return False
            Case "LIST:CENT" : start = x - y / 2 : [stop] = x + y / 2
            Case "LIST:STAR:STEP" : [stop] = x + y * (n - 1)
            Case "LIST:INT" : [stop] = x : interval = y
        End Select
        Dim b() As Double = Bounds(SweSource)
        If start < b(0) OrElse start > b(1) OrElse [stop] < b(0) OrElse [stop] > b(1) OrElse interval < 0 Then Return False
        Lists(SweSource) = New SweepList With {.Start = start, .Stop = [stop], .N = CInt(n), .Scale = scale, .Interval = interval}
        Return True
    End Function

    Private Function ListReply(key As String, l As SweepList) As String
        Select Case key
            Case "LIST:CENT" : Return Txt((l.Start + l.Stop) / 2) & "," & Txt(l.Stop - l.Start) & "," & l.N
            Case "LIST:STAR:STEP" : Return Txt(l.Start) & "," & Txt(If(l.N > 1, (l.Stop - l.Start) / (l.N - 1), 0)) & "," & l.N
            Case "LIST:INT" : Return Txt(l.Start) & "," & Txt(l.Interval) & "," & l.N
        End Select
        Return Txt(l.Start) & "," & Txt(l.Stop) & "," & l.N
    End Function

    ''' <summary>Points of the sweep list of the present source.</summary>
    Private Function SweepPoints() As Double()
        Dim l As SweepList = Lists(SweSource)
        Dim x(l.N - 1) As Double
        For i As Integer = 0 To l.N - 1
            Dim t As Double = If(l.N > 1, i / (l.N - 1), 0)
            If l.Scale = "LOG" AndAlso l.Start > 0 AndAlso l.Stop > 0 Then
                x(i) = l.Start * Math.Pow(l.Stop / l.Start, t)
            Else
                x(i) = l.Start + (l.Stop - l.Start) * t
            End If
        Next
        Return x
    End Function

    ''' <summary>R, X of the series R-L-C at f: returns {|Z|, R, X, w}.</summary>
    Private Function Impedance(f As Double) As Double()
        Dim w As Double = 2 * Math.PI * f
        Dim x As Double = w * PartL - 1 / (w * PartC)
        Return {Math.Sqrt(PartR * PartR + x * x), PartR, x, w}
    End Function

    ''' <summary>Voltage across the part for a level kind P (dBm into 50 ohm), V (volts) or I (amperes).</summary>
    Private Function LevelVolts(kind As String, value As Double, z As Double) As Double
        Select Case kind
            Case "P" : Return Math.Sqrt(0.001 * Math.Pow(10, value / 10) * 50)
            Case "V" : Return value
        End Select
        Return value * z
    End Function

    ''' <summary>The value of parameter name at frequency f with the voltage volts across the part.</summary>
    Private Function Param(name As String, f As Double, volts As Double) As Double
        Dim p() As Double = Impedance(f)
        Dim z As Double = p(0), r As Double = p(1), x As Double = p(2), w As Double = p(3)
        Dim g As Double = r / (z * z), b As Double = -x / (z * z)
        Select Case name
            Case "Z" : Return z
            Case "Y" : Return 1 / z
            Case "PHASE" : Return Math.Atan2(x, r) * 180 / Math.PI
            Case "RS" : Return r
            Case "RP" : Return 1 / g
            Case "CS" : Return -1 / (w * x)
            Case "CP" : Return b / w
            Case "D" : Return r / Math.Abs(x)
            Case "G" : Return g
            Case "X" : Return x
            Case "LS" : Return x / w
            Case "LP" : Return -1 / (w * b)
            Case "Q" : Return Math.Abs(x) / r
            Case "B" : Return b
            Case "V" : Return volts
        End Select
        Return volts / z
    End Function

    ''' <summary>Engineering notation with an exponent that is a multiple of 3 from E-18 to E+15.</summary>
    Private Function Eng(v As Double) As String
        If v = 0 OrElse Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Return "0.00000E+00"
        Dim e As Integer = CInt(Math.Floor(Math.Log10(Math.Abs(v)) / 3)) * 3
        e = Math.Max(-18, Math.Min(15, e))
        Return (v / Math.Pow(10, e)).ToString("0.00000", Inv) & "E" & If(e < 0, "-", "+") & Math.Abs(e).ToString("00")
    End Function

    Private Function MeasureLcr() As String
        Dim volts As Double = LevelVolts(Lev, If(Lev = "P", Pow, If(Lev = "V", Volt, Curr)), Impedance(Freq)(0))
        Dim s As String = "0"
        For Each p As String In Par("LCR")
            If p <> "OFF" Then s &= "," & Eng(Param(p, Freq, volts))
        Next
        Return s
    End Function

    ''' <summary>One line: for each list point x, then one value per non-OFF PAR slot.</summary>
    Private Function MeasureSweep() As String
        Dim s As New StringBuilder()
        For Each x As Double In SweepPoints()
            Dim f As Double = If(SweSource = "FREQUENCY", x, Freq)
            Dim kind As String = If(SweSource = "FREQUENCY", Lev, SweSource.Substring(0, 1))
            Dim level As Double = If(SweSource = "FREQUENCY", If(Lev = "P", Pow, If(Lev = "V", Volt, Curr)), x)
            Dim volts As Double = LevelVolts(kind, level, Impedance(f)(0))
            If s.Length > 0 Then s.Append(","c)
            s.Append(x.ToString("G7", Inv))
            For Each p As String In Par("ANALYZER")
                If p <> "OFF" Then s.Append(","c).Append(Param(p, f, volts).ToString("0.00000E+00", Inv))
            Next
        Next
        Return s.ToString()
    End Function

    ''' <summary>A BMP of the screen: the settings and |Z| over the sweep list; grey for monochrome.</summary>
    Private Function HardCopy(mono As Boolean) As Byte()
        Using bmp As New Bitmap(320, 240), g As Graphics = Graphics.FromImage(bmp), font As New Font(FontFamily.GenericSansSerif, 8)
            g.Clear(Color.Navy)
            Dim lines() As String = {Model & "  " & Mode, "FREQ " & Txt(Freq) & " Hz", "LEV " & Lev & "  POW " & Txt(Pow) & " dBm  V " & Txt(Volt) & "  I " & Txt(Curr),
                                     "PAR " & String.Join(" ", Par(Mode)), "SWEEP " & SweSource & " " & ListReply("LIST:STAR:STOP", Lists(SweSource))}
            For i As Integer = 0 To lines.Length - 1
                g.DrawString(lines(i), font, Brushes.Yellow, 4, 4 + 14 * i)
            Next
            g.DrawRectangle(Pens.White, 10, 80, 300, 150)
            Dim x() As Double = SweepPoints()
            Dim prev As PointF
            For i As Integer = 0 To x.Length - 1
                Dim f As Double = If(SweSource = "FREQUENCY", x(i), Freq)
                Dim y As Single = CSng(230 - 150 * Math.Max(0, Math.Min(1, Math.Log10(Impedance(f)(0)) / 5)))
                Dim pt As New PointF(10 + 300.0F * i / Math.Max(1, x.Length - 1), y)
                If i > 0 Then g.DrawLine(Pens.Lime, prev, pt)
                prev = pt
            Next
            If mono Then
                For py As Integer = 0 To bmp.Height - 1
                    For px As Integer = 0 To bmp.Width - 1
                        Dim c As Color = bmp.GetPixel(px, py)
                        Dim l As Integer = CInt(0.299 * c.R + 0.587 * c.G + 0.114 * c.B)
                        bmp.SetPixel(px, py, Color.FromArgb(l, l, l))
                    Next
                Next
            End If
            Using ms As New IO.MemoryStream()
                bmp.Save(ms, Imaging.ImageFormat.Bmp)
                Return ms.ToArray()
            End Using
        End Using
    End Function

End Module
