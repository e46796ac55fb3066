' STAND-IN, not the real product. Signal models of the simulated analyzer bench (see
' Application.vb): microphones, artificial mouth, the speech path under test with its delay and
' noise, the speech-quality analysis that the POLQA/PESQ results come from, and the hard copy.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Linq
Imports System.Threading

Namespace UPx

    ' The results of one measurement run.
    Friend Class Run
        Public Kind As String            ' LEVEL, SWEEP or MOS
        Public DelayMs As Double         ' path delay in force when the run started
        Public Seed As Integer
        Public Vrms(2), Vpeak(2) As Double   ' input voltages, index = channel 1/2
        Public SwF As Double(), SwV As Double()
        Public SwCh As Integer
        Public Mos As MosResult
    End Class

    Friend Class MosResult
        Public RefLevel, DegRaw, AvgDelay, MinDelay, MaxDelay As Double   ' dB FS (without POLQA gain), ms
        Public SnrRef, SnrDeg, SnrDiff, SpRef, SpDeg, Length, Jitter As Double   ' dB, %, s
        Public Offline As Boolean
        Public Deg As WavData            ' degraded recording of an online run
    End Class

    Friend Module Sim
        Public Const PathLossDb As Double = 6     ' level loss of the simulated speech path
        Public Const PathSnrDb As Double = 40     ' its noise, below the active speech level

        ' Simulated measuring microphones, V/Pa.
        Public Function MicSens(n As Integer) As Double
            Return If(n = 2, 0.0118, 0.0125)
        End Function

        ' Simulated artificial mouth: dB SPL at the microphone for 1 V drive.
        Public Function MouthDb(f As Double) As Double
            Return 110 + Resp(f) - Resp(1000)
        End Function

        Private Function Resp(f As Double) As Double
            f = Math.Max(f, 1)
            Return -10 * Math.Log10(1 + Math.Pow(150 / f, 4)) - 10 * Math.Log10(1 + Math.Pow(f / 9000, 4)) +
                   5 * Math.Exp(-Math.Pow(Math.Log(f / 2800, 2), 2) / 0.4)
        End Function

        ' Volts at the input per volt of generator through mouth and microphone of channel n.
        Public Function PathFactor(n As Integer, f As Double) As Double
            Return MicSens(n) * Math.Pow(10, (MouthDb(f) - 93.98) / 20)
        End Function

        Public Function Gauss(rng As Random) As Double
            Return Math.Sqrt(-2 * Math.Log(1 - rng.NextDouble())) * Math.Cos(2 * Math.PI * rng.NextDouble())
        End Function

        ' Active level (10 ms frames above mean power - 15.9 dB), activity in % and noise floor
        ' (mean of the quietest tenth of the frames), levels in dB re full scale.
        Public Sub ActiveStats(x As Double(), fs As Integer, ByRef levelDb As Double, ByRef activity As Double, ByRef floorDb As Double)
            Dim fl As Integer = Math.Max(1, fs \ 100)
            Dim nf As Integer = Math.Max(1, x.Length \ fl)
            Dim p(nf - 1) As Double
            For k As Integer = 0 To nf - 1
                Dim s As Double = 0
                Dim last As Integer = Math.Min(x.Length, (k + 1) * fl) - 1
                For i As Integer = k * fl To last
                    s += x(i) * x(i)
                Next
                p(k) = s / Math.Max(1, last - k * fl + 1)
            Next
            Dim mean As Double = p.Average()
            Dim act As Double() = p.Where(Function(v) v > mean * 0.0257).ToArray()
            Dim ap As Double = Math.Max(If(act.Length > 0, act.Average(), mean), 1.0E-20)
            Dim fp As Double = Math.Max(p.OrderBy(Function(v) v).Take(Math.Max(1, nf \ 10)).Average(), ap * 1.0E-10)
            activity = 100.0 * act.Length / nf
            levelDb = 10 * Math.Log10(ap)
            floorDb = 10 * Math.Log10(fp)
        End Sub

        Public Function Resample(x As Double(), fromRate As Integer, toRate As Integer) As Double()
            If fromRate = toRate OrElse x.Length = 0 OrElse fromRate <= 0 Then Return x
            Dim n As Integer = Math.Max(1, CInt(Math.Floor(CDbl(x.Length) * toRate / fromRate)))
            Dim y(n - 1) As Double
            For i As Integer = 0 To n - 1
                Dim t As Double = i * CDbl(fromRate) / toRate
                Dim k As Integer = Math.Min(CInt(Math.Floor(t)), x.Length - 1)
                Dim fr As Double = t - k
                y(i) = x(k) * (1 - fr) + If(k + 1 < x.Length, x(k + 1), 0) * fr
            Next
            Return y
        End Function

        ' The simulated speech path: gain, path loss, delay (with a small jitter, and a step for the
        ' second half of the signal as a jitter buffer makes), optional input FIR filter and white
        ' noise PathSnrDb below the speech.
        Public Function Degrade(src As WavData, gainDb As Double, delayMs As Double, fir As Double(), rng As Random) As WavData
            Dim fs As Integer = src.Rate, x As Double() = src.Samples, n As Integer = x.Length
            Dim s As Double = Math.Pow(10, (gainDb - PathLossDb) / 20)
            Dim d1 As Integer = Math.Max(0, CInt(Math.Round((delayMs + (rng.NextDouble() - 0.5) * 0.5) * fs / 1000)))
            Dim d2 As Integer = Math.Max(0, d1 + CInt(Math.Round((rng.NextDouble() - 0.5) * fs / 1000)))
            Dim y(n - 1) As Double
            For i As Integer = 0 To n - 1
                Dim k As Integer = i - d1
                If k >= n \ 2 Then k = If(i - d2 >= n \ 2, i - d2, -1)
                If k >= 0 Then y(i) = s * x(k)
            Next
            If fir IsNot Nothing AndAlso fir.Length > 0 Then y = Convolve(y, fir, (fir.Length - 1) \ 2)
            Dim lvl, act, fl As Double
            ActiveStats(y, fs, lvl, act, fl)
            Dim nr As Double = Math.Pow(10, (lvl - PathSnrDb + (rng.NextDouble() - 0.5) * 2) / 20)
            For i As Integer = 0 To n - 1
                y(i) += nr * Gauss(rng)
            Next
            Return New WavData With {.Samples = y, .Rate = fs}
        End Function

        ' Levels, speech ratios and noise floors of reference and degraded signal; delay of degraded
        ' behind reference from a cross-correlation, refined per quarter of the reference for minimum
        ' and maximum; SnrDiff compares the degraded signal with the aligned, gain-matched reference.
        Public Function Analyze(ref As WavData, deg As WavData) As MosResult
            Dim m As New MosResult
            Dim fs As Integer = deg.Rate
            Dim r As Double() = Resample(ref.Samples, ref.Rate, fs), d As Double() = deg.Samples
            Dim fl As Double
            ActiveStats(r, fs, m.RefLevel, m.SpRef, fl)
            m.SnrRef = Math.Max(0, Math.Min(100, m.RefLevel - fl))
            ActiveStats(d, fs, m.DegRaw, m.SpDeg, fl)
            m.SnrDeg = Math.Max(0, Math.Min(100, m.DegRaw - fl))
            m.Length = d.Length / CDbl(fs)
            Dim q As Integer = Math.Max(1, fs \ 8000)
            Dim lag As Integer = CoarseLag(Decimate(r, q), Decimate(d, q), CInt(2.0 * fs / q)) * q
            lag = BestLag(r, d, lag, q, 0, r.Length)
            Dim total As Double = 0
            For Each v As Double In r
                total += v * v
            Next
            Dim delays As New List(Of Double)
            Dim sigE As Double = 0, errE As Double = 0
            For s As Integer = 0 To 3
                Dim a As Integer = CInt(CLng(s) * r.Length \ 4), b As Integer = CInt(CLng(s + 1) * r.Length \ 4)
                Dim e As Double = 0
                For i As Integer = a To b - 1
                    e += r(i) * r(i)
                Next
                Dim lg As Integer = lag
                If e > 0.05 * total / 4 Then
                    lg = BestLag(r, d, lag, Math.Max(1, fs \ 1000), a, b)
                    delays.Add(lg * 1000.0 / fs)
                End If
                Dim rd As Double = 0, rr As Double = 0, dd As Double = 0
                For i As Integer = Math.Max(a, -lg) To Math.Min(b, d.Length - lg) - 1
                    rd += r(i) * d(i + lg)
                    rr += r(i) * r(i)
                    dd += d(i + lg) * d(i + lg)
                Next
                If rr > 0 Then
                    sigE += rd * rd / rr
                    errE += Math.Max(0, dd - rd * rd / rr)
                End If
            Next
            m.SnrDiff = If(errE > 0 AndAlso sigE > 0, Math.Max(0, Math.Min(100, 10 * Math.Log10(sigE / errE))), If(sigE > 0, 100, 0))
            If delays.Count = 0 Then delays.Add(lag * 1000.0 / fs)
            m.AvgDelay = delays.Average()
            m.MinDelay = delays.Min()
            m.MaxDelay = delays.Max()
            Return m
        End Function

        Private Function Decimate(x As Double(), q As Integer) As Double()
            Dim y(Math.Max(1, x.Length \ q) - 1) As Double
            For i As Integer = 0 To Math.Min(y.Length * q, x.Length) - 1
                y(i \ q) += x(i) / q
            Next
            Return y
        End Function

        ' Lag k (|k| <= maxLag) with the largest sum of r(i) * d(i + k).
        Private Function CoarseLag(r As Double(), d As Double(), maxLag As Integer) As Integer
            Dim n As Integer = NextPow2(r.Length + d.Length)
            Dim ar As Double() = SpectrumProduct(r, d, n, True)
            Dim best As Integer = 0, bv As Double = Double.MinValue
            maxLag = Math.Min(maxLag, n \ 2 - 1)
            For k As Integer = -maxLag To maxLag
                Dim v As Double = ar((k + n) Mod n)
                If v > bv Then bv = v : best = k
            Next
            Return best
        End Function

        ' Refines a lag within center +- w over the reference samples a..b-1.
        Private Function BestLag(r As Double(), d As Double(), center As Integer, w As Integer, a As Integer, b As Integer) As Integer
            Dim best As Integer = center, bv As Double = Double.MinValue
            For lag As Integer = center - w To center + w
                Dim s As Double = 0
                Dim i0 As Integer = Math.Max(a, -lag), i1 As Integer = Math.Min(b, d.Length - lag) - 1
                For i As Integer = i0 To i1
                    s += r(i) * d(i + lag)
                Next
                If s > bv Then bv = s : best = lag
            Next
            Return best
        End Function

        ' Windowed-sinc low pass, fc as a fraction of the sample rate.
        Public Function LowPass(x As Double(), fc As Double) As Double()
            Const L As Integer = 63
            Dim h(L - 1) As Double
            For i As Integer = 0 To L - 1
                Dim t As Double = i - (L - 1) / 2.0
                h(i) = If(t = 0, 2 * fc, Math.Sin(2 * Math.PI * fc * t) / (Math.PI * t)) * (0.54 - 0.46 * Math.Cos(2 * Math.PI * i / (L - 1)))
            Next
            Return Convolve(x, h, (L - 1) \ 2)
        End Function

        ' A plain line graph of the stored trace, in the colours of the hard-copy profile.
        Public Function DrawGraph(xs As Double(), ys As Double(), w As Integer, h As Integer, xRight As Double, yTop As Double,
                                  profile As Dictionary(Of String, String)) As Bitmap
            Dim bmp As New Bitmap(Math.Max(w, 16), Math.Max(h, 16))
            Using g As Graphics = Graphics.FromImage(bmp),
                  gridPen As New Pen(Color.FromName(profile("GRID"))),
                  tracePen As New Pen(Color.FromName(profile("TRACE")), CSng(Val(profile("WIDTH"))))
                g.Clear(Color.FromName(profile("BACKGROUND")))
                Dim l As Single = 4, t As Single = 4, pw As Single = bmp.Width - 9, ph As Single = bmp.Height - 9
                For i As Integer = 0 To 4
                    g.DrawLine(gridPen, l, t + i * ph / 4, l + pw, t + i * ph / 4)
                    g.DrawLine(gridPen, l + i * pw / 4, t, l + i * pw / 4, t + ph)
                Next
                Dim n As Integer = If(xs Is Nothing OrElse ys Is Nothing, 0, Math.Min(xs.Length, ys.Length))
                If n >= 2 Then
                    Dim x0 As Double = xs.Take(n).Min(), x1 As Double = If(xRight > x0, xRight, xs.Take(n).Max())
                    Dim y0 As Double = Math.Min(0, ys.Take(n).Min()), y1 As Double = If(yTop > y0, yTop, ys.Take(n).Max())
                    If x1 <= x0 Then x1 = x0 + 1
                    If y1 <= y0 Then y1 = y0 + 1
                    Dim pts(n - 1) As PointF
                    For i As Integer = 0 To n - 1
                        Dim px As Double = Math.Max(0, Math.Min(1, (xs(i) - x0) / (x1 - x0)))
                        Dim py As Double = Math.Max(0, Math.Min(1, (ys(i) - y0) / (y1 - y0)))
                        pts(i) = New PointF(CSng(l + px * pw), CSng(t + ph - py * ph))
                    Next
                    g.DrawLines(tracePen, pts)
                End If
            End Using
            Return bmp
        End Function

        ' Puts the image on the clipboard (as Bitmap and as an "image/bmp" stream, the form that
        ' Mono's clipboard hands back) from an STA thread; a failing clipboard is ignored.
        Public Sub ToClipboard(img As Image)
            Dim put As ThreadStart = Sub()
                                         Try
                                             Dim ms As New IO.MemoryStream()
                                             img.Save(ms, Imaging.ImageFormat.Bmp)
                                             ms.Position = 0
                                             Dim data As New Global.System.Windows.Forms.DataObject()
                                             data.SetData(Global.System.Windows.Forms.DataFormats.Bitmap, img)
                                             data.SetData("image/bmp", ms)
                                             Global.System.Windows.Forms.Clipboard.SetDataObject(data, True)
                                         Catch
                                         End Try
                                     End Sub
            If Thread.CurrentThread.GetApartmentState() = ApartmentState.STA Then
                put()
            Else
                Dim th As New Thread(put)
                th.SetApartmentState(ApartmentState.STA)
                th.IsBackground = True
                th.Start()
                th.Join(3000)
            End If
        End Sub
    End Module

End Namespace
