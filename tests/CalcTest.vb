Imports System.Globalization

Public Class CalcTest

    Private Shared ReadOnly ErrFreq As String = Global.ImpedanceAnalyzerSampleApplication.My.Resources.ErrFreq

    ''' <summary>Opens form T through Form_Main's Tool menu handler, runs body on it, then its Exit.</summary>
    Private Shared Sub OpenFromMenu(Of T As Form)(handler As String, exitButton As String, body As Action(Of T))
        UiThread.Messages.Clear()
        UiThread.Run(Sub()
                         Dim main As New Form_Main()
                         ' Closes the message boxes shown while body runs (the watcher running body is busy then).
                         Dim boxes = UiThread.Watch(Of Form)(Function(f) False)
                         Dim tm = UiThread.Watch(Of T)(Function(f)
                                                           Try
                                                               body(f)
                                                           Finally
                                                               CType(f.Controls.Find(exitButton, True)(0), Button).PerformClick()
                                                           End Try
                                                           Return True
                                                       End Function)
                         Try
                             UiThread.CallPrivate(main, handler, Nothing, EventArgs.Empty)
                         Finally
                             tm.Dispose()
                             boxes.Dispose()
                             main.Dispose()
                         End Try
                     End Sub)
    End Sub

    Private Shared Function F5(v As Double) As String
        Return v.ToString("F5", CultureInfo.InvariantCulture)
    End Function

    ' Tool > Calc accuracy, IM7587 (the default model): Accuracy_IM7587 gives Ea from Table_Ea,
    ' Zs = (Zsr + 0.5 f[MHz]) / 1000, Yo = (Yor + 0.15 f) / 1e6, Eb = (Zs/|Z| + Yo |Z|) * 100,
    ' AccurZ = Ea + Eb [%], AccurPh = 0.58 AccurZ [deg]; rows: f <= 100 MHz, -23 < P < 1 dBm.
    <Fact>
    Public Sub AccuracyOfZAndCsEqualsTheIM7587Formulas()
        Dim z() As String = Nothing, cs() As String = Nothing, bad() As String = Nothing
        OpenFromMenu(Of Form_Accur)("CalcAccuracyToolStripMenuItem_Click", "Btn_Accur_Exit",
            Sub(f)
                ' 1) Defaults (1 MHz, 0 dBm, MED = rate 1), Z = 1000 ohm, PH = 0.
                f.Tbx_ParaMain.Text = "1000" : f.Tbx_ParaSub.Text = "0"
                f.Btn_Calc.PerformClick()
                z = {f.Txt_MainPerMin.Text, f.Txt_MainPerMax.Text, f.Txt_SubValMin.Text, f.Txt_SubValMax.Text, f.Tbx_DebugMain.Text}
                ' 2) Cs - D, -10 dBm, SLOW = rate 2, Cs = 1 nF, D = 0.
                f.Cbx_Para.SelectedIndex = 1
                f.Tbx_Level.Text = "-10" : f.Cbx_Speed.SelectedIndex = 2
                f.Tbx_ParaMain.Text = "1E-9" : f.Tbx_ParaSub.Text = "0"
                f.Btn_Calc.PerformClick()
                cs = {f.Txt_MainPerMin.Text, f.Txt_MainPerMax.Text, f.Txt_SubValMin.Text, f.Txt_SubValMax.Text}
                ' 3) An empty and an out-of-range (IM7587: 1 to 3000 MHz) frequency compute nothing.
                bad = {}
                For Each text As String In {"", "5000"}
                    f.Tbx_Freq.Text = text : f.Txt_MainPerMin.Text = ""
                    f.Btn_Calc.PerformClick()
                    bad = bad.Concat({f.Txt_MainPerMin.Text}).ToArray()
                Next
            End Sub)

        ' 1) Ea = 0.815, Zs = (62.9 + 0.5)/1000 = 0.0634, Yo = (35.6 + 0.15)/1e6 = 35.75e-6,
        '    Eb = (0.0634/1000 + 35.75e-6 * 1000) * 100 = 3.58134, AccurZ = 4.39634 %;
        '    Z-PH: Z bounds are 1000 (1 -/+ AccurZ/100), PH bounds are 0 -/+ 0.58 * 4.39634 = 2.54988.
        Assert.Equal({"-4.39634", "+4.39634", "-2.54988", "2.54988", "Z : 4.39634 % = 0.81500 + 3.58134"}, z)

        ' 2) |Z| = 1/(2 pi f Cs) (PH = -90), Ea = 0.71, Zs = (49.4 + 0.5)/1000, Yo = (25.5 + 0.15)/1e6.
        '    Cs = 1/(w |Z| |sin PH|) with PH clamped to -90: the least Cs is at Zmax (Cs/(1+a)),
        '    the most at Zmin and PH = -90 + ph (Cs/((1-a) cos ph)); D = cos PH/|sin PH| = -/+ tan ph.
        Dim zc = 1 / (2 * Math.PI * 1000000.0 * 0.000000001)
        Dim a = (0.71 + (0.0499 / zc + 0.00002565 * zc) * 100) / 100
        Dim ph = 0.58 * a * 100 * Math.PI / 180
        Assert.Equal({"-" & F5(a / (1 + a) * 100), "+" & F5((1 / ((1 - a) * Math.Cos(ph)) - 1) * 100),
                      F5(-Math.Tan(ph)), F5(Math.Tan(ph))}, cs)

        Assert.Equal({"", ""}, bad)
        Assert.Equal({ErrFreq, ErrFreq}, UiThread.Messages)
    End Sub

    ' Tool > Calc measure range, IM758X models: |Z| is fixed at 0.1 to 5000 ohm; Ls = |Z|/w (PH 90)
    ' and Cs = 1/(w |Z|) (PH -90), w = 2 pi f, f typed in MHz.
    <Fact>
    Public Sub MeasureRangeEqualsZOverOmegaAndOneOverOmegaZ()
        Dim shown As New List(Of String)
        OpenFromMenu(Of Form_MeasRange)("CalcMeasureRangeToolStripMenuItem_Click", "Btn_MR_Exit",
            Sub(f)
                ' IM7587 at its default 1 MHz, then IM7580A at 100 MHz.
                f.Btn_Calc.PerformClick()
                shown.AddRange({f.Tbx_Z1.Text, f.Tbx_Ls1.Text, f.Tbx_Cs1.Text})
                f.Cbx_Model.SelectedIndex = 0 : f.Tbx_Freq.Text = "100"
                f.Btn_Calc.PerformClick()
                shown.AddRange({f.Tbx_Z1.Text, f.Tbx_Ls1.Text, f.Tbx_Cs1.Text})
                ' IM7581 (0.1 to 300 MHz): 0.05 MHz and an empty frequency show ErrFreq, boxes stay empty.
                f.Cbx_Model.SelectedIndex = 1
                For Each text As String In {"0.05", ""}
                    f.Tbx_Freq.Text = text
                    f.Btn_Calc.PerformClick()
                    shown.Add(f.Tbx_Z1.Text & f.Tbx_Ls1.Text & f.Tbx_Cs1.Text)
                Next
            End Sub)

        Dim expected As New List(Of String)
        For Each mhz In {1.0, 100.0}
            Dim w = 2 * Math.PI * mhz * 1000000.0
            Dim e = Function(lo As Double, hi As Double) lo.ToString("0.00000E+00", CultureInfo.InvariantCulture) & " - " & hi.ToString("0.00000E+00", CultureInfo.InvariantCulture)
            expected.AddRange({e(0.1, 5000), e(0.1 / w, 5000 / w), e(1 / (w * 5000), 1 / (w * 0.1))})
        Next
        expected.AddRange({"", ""})
        Assert.Equal(expected, shown)
        Assert.Equal({ErrFreq, ErrFreq}, UiThread.Messages)
    End Sub

End Class
