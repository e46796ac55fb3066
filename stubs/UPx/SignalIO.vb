' STAND-IN, not the real product. Part of the simulated analyzer (see Application.vb); this file is
' also compiled into the wavfilter stand-in (stubs/wavfilter). WAV reading and writing,
' equalization files (frequency and correction in dB a line), FFT and FFT convolution.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Namespace UPx

    Friend Class WavData
        Public Samples As Double()   ' mono, full scale = 1
        Public Rate As Integer

        Public Function Seconds() As Double
            If Rate <= 0 Then Return 0
            Return Samples.Length / CDbl(Rate)
        End Function

        Public Function Peak() As Double
            Dim p As Double = 0
            For Each v As Double In Samples
                If Math.Abs(v) > p Then p = Math.Abs(v)
            Next
            Return p
        End Function

        Public Function Rms() As Double
            If Samples.Length = 0 Then Return 0
            Dim s As Double = 0
            For Each v As Double In Samples
                s += v * v
            Next
            Return Math.Sqrt(s / Samples.Length)
        End Function
    End Class

    Friend Module SignalIO
        Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ' The file as named, else with "\" read as "/"; Nothing when neither exists.
        Public Function FindFile(path As String) As String
            If String.IsNullOrEmpty(path) Then Return Nothing
            If File.Exists(path) Then Return path
            Dim alt As String = path.Replace("\"c, "/"c)
            If File.Exists(alt) Then Return alt
            Return Nothing
        End Function

        Public Sub MakeFolderFor(path As String)
            Dim d As String = IO.Path.GetDirectoryName(path)
            If Not String.IsNullOrEmpty(d) Then Directory.CreateDirectory(d)
        End Sub

        ' PCM 8/16/24/32 bit or 32-bit float, any channel count; channels are averaged to mono.
        Public Function ReadWav(path As String) As WavData
            Dim b As Byte() = File.ReadAllBytes(path)
            If b.Length < 12 OrElse Encoding.ASCII.GetString(b, 0, 4) <> "RIFF" OrElse Encoding.ASCII.GetString(b, 8, 4) <> "WAVE" Then
                Throw New InvalidDataException("not a RIFF/WAVE file")
            End If
            Dim fmt As Integer = 0, ch As Integer = 0, rate As Integer = 0, bits As Integer = 0
            Dim pos As Integer = 12, dataPos As Integer = -1, dataLen As Integer = 0
            While pos + 8 <= b.Length
                Dim id As String = Encoding.ASCII.GetString(b, pos, 4)
                Dim size As Integer = BitConverter.ToInt32(b, pos + 4)
                If size < 0 Then size = b.Length - pos - 8
                If id = "fmt " AndAlso pos + 24 <= b.Length Then
                    fmt = BitConverter.ToInt16(b, pos + 8)
                    ch = BitConverter.ToInt16(b, pos + 10)
                    rate = BitConverter.ToInt32(b, pos + 12)
                    bits = BitConverter.ToInt16(b, pos + 22)
                    If fmt = -2 AndAlso size >= 26 AndAlso pos + 34 <= b.Length Then fmt = BitConverter.ToInt16(b, pos + 32)
                ElseIf id = "data" Then
                    dataPos = pos + 8
                    dataLen = Math.Min(size, b.Length - dataPos)
                End If
                pos += 8 + size + (size And 1)
            End While
            If rate <= 0 OrElse ch <= 0 OrElse dataPos < 0 Then Throw New InvalidDataException("no fmt or data chunk")
            If Not ((fmt = 1 AndAlso (bits = 8 OrElse bits = 16 OrElse bits = 24 OrElse bits = 32)) OrElse (fmt = 3 AndAlso bits = 32)) Then
                Throw New InvalidDataException("unsupported sample format")
            End If
            Dim bps As Integer = bits \ 8
            Dim frames As Integer = dataLen \ (bps * ch)
            Dim x(frames - 1) As Double
            For i As Integer = 0 To frames - 1
                Dim s As Double = 0
                For c As Integer = 0 To ch - 1
                    Dim p As Integer = dataPos + (i * ch + c) * bps
                    Select Case bits
                        Case 8
                            s += (CInt(b(p)) - 128) / 128.0
                        Case 16
                            s += BitConverter.ToInt16(b, p) / 32768.0
                        Case 24
                            s += ((CInt(b(p + 2)) << 24 Or CInt(b(p + 1)) << 16 Or CInt(b(p)) << 8) >> 8) / 8388608.0
                        Case Else
                            s += If(fmt = 3, CDbl(BitConverter.ToSingle(b, p)), BitConverter.ToInt32(b, p) / 2147483648.0)
                    End Select
                Next
                x(i) = s / ch
            Next
            Return New WavData With {.Samples = x, .Rate = rate}
        End Function

        ' Mono PCM of 16, 24 or 32 bits; values outside full scale are clipped. Creates the folder.
        Public Sub WriteWav(path As String, x As Double(), rate As Integer, bits As Integer)
            If bits <> 16 AndAlso bits <> 24 AndAlso bits <> 32 Then Throw New ArgumentException("bits must be 16, 24 or 32")
            Dim bps As Integer = bits \ 8
            MakeFolderFor(path)
            Using fs As New FileStream(path, FileMode.Create), w As New BinaryWriter(fs)
                w.Write(Encoding.ASCII.GetBytes("RIFF"))
                w.Write(36 + x.Length * bps)
                w.Write(Encoding.ASCII.GetBytes("WAVEfmt "))
                w.Write(16)
                w.Write(CShort(1))
                w.Write(CShort(1))
                w.Write(rate)
                w.Write(rate * bps)
                w.Write(CShort(bps))
                w.Write(CShort(bits))
                w.Write(Encoding.ASCII.GetBytes("data"))
                w.Write(x.Length * bps)
                For Each v As Double In x
                    Dim c As Double = Math.Max(-1.0, Math.Min(1.0, v))
                    If bits = 16 Then
                        w.Write(CShort(Math.Round(c * 32767)))
                    ElseIf bits = 24 Then
                        Dim iv As Integer = CInt(Math.Round(c * 8388607))
                        w.Write(CByte(iv And &HFF))
                        w.Write(CByte((iv >> 8) And &HFF))
                        w.Write(CByte((iv >> 16) And &HFF))
                    Else
                        w.Write(CInt(Math.Round(c * 2147483647.0)))
                    End If
                Next
            End Using
        End Sub

        ' Equalization file: "frequency correction_dB" a line (tab or spaces); other lines are skipped.
        Public Sub ReadEq(path As String, ByRef f As Double(), ByRef db As Double())
            Dim pts As New SortedList(Of Double, Double)
            For Each line As String In File.ReadAllLines(path)
                Dim t As String() = line.Split(New Char() {" "c, ControlChars.Tab, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim a, v As Double
                If t.Length >= 2 AndAlso Double.TryParse(t(0), NumberStyles.Float, Inv, a) AndAlso
                   Double.TryParse(t(1), NumberStyles.Float, Inv, v) AndAlso a > 0 Then pts(a) = v
            Next
            f = pts.Keys.ToArray()
            db = pts.Values.ToArray()
        End Sub

        ' Interpolates over log frequency; holds the end values outside the listed range.
        Public Function EqAt(f As Double(), db As Double(), x As Double) As Double
            If f Is Nothing OrElse f.Length = 0 Then Return 0
            Dim n As Integer = f.Length - 1
            If x <= f(0) Then Return db(0)
            If x >= f(n) Then Return db(n)
            Dim i As Integer = 0
            While f(i + 1) < x
                i += 1
            End While
            Dim t As Double = Math.Log(x / f(i)) / Math.Log(f(i + 1) / f(i))
            Return db(i) + t * (db(i + 1) - db(i))
        End Function

        Public Function NextPow2(n As Integer) As Integer
            Dim p As Integer = 1
            While p < n
                p <<= 1
            End While
            Return p
        End Function

        ' In-place radix-2 FFT; the length must be a power of two. The inverse divides by n.
        Public Sub Fft(re As Double(), im As Double(), inverse As Boolean)
            Dim n As Integer = re.Length
            Dim j As Integer = 0
            For i As Integer = 1 To n - 1
                Dim bit As Integer = n >> 1
                While (j And bit) <> 0
                    j = j Xor bit
                    bit >>= 1
                End While
                j = j Xor bit
                If i < j Then
                    Dim t As Double = re(i) : re(i) = re(j) : re(j) = t
                    t = im(i) : im(i) = im(j) : im(j) = t
                End If
            Next
            Dim len As Integer = 2
            While len <= n
                Dim ang As Double = 2 * Math.PI / len * If(inverse, 1, -1)
                Dim wr As Double = Math.Cos(ang), wi As Double = Math.Sin(ang)
                Dim half As Integer = len \ 2
                For i As Integer = 0 To n - 1 Step len
                    Dim ur As Double = 1, ui As Double = 0
                    For k As Integer = 0 To half - 1
                        Dim a As Integer = i + k, b As Integer = i + k + half
                        Dim tr As Double = re(b) * ur - im(b) * ui
                        Dim ti As Double = re(b) * ui + im(b) * ur
                        re(b) = re(a) - tr : im(b) = im(a) - ti
                        re(a) += tr : im(a) += ti
                        Dim nr As Double = ur * wr - ui * wi
                        ui = ur * wi + ui * wr
                        ur = nr
                    Next
                Next
                len <<= 1
            End While
            If inverse Then
                For i As Integer = 0 To n - 1
                    re(i) /= n : im(i) /= n
                Next
            End If
        End Sub

        ' Over n points (x and h zero-padded), the inverse transform of X * H, the circular
        ' convolution of x and h, or with conjugate that of conj(X) * H, their circular
        ' correlation: element k (mod n) is the sum of x(i) * h(i + k).
        Public Function SpectrumProduct(x As Double(), h As Double(), n As Integer, conjugate As Boolean) As Double()
            Dim ar(n - 1), ai(n - 1), br(n - 1), bi(n - 1) As Double
            Array.Copy(x, ar, x.Length)
            Array.Copy(h, br, h.Length)
            Fft(ar, ai, False)
            Fft(br, bi, False)
            For i As Integer = 0 To n - 1
                If conjugate Then ai(i) = -ai(i)
                Dim r As Double = ar(i) * br(i) - ai(i) * bi(i)
                ai(i) = ar(i) * bi(i) + ai(i) * br(i)
                ar(i) = r
            Next
            Fft(ar, ai, True)
            Return ar
        End Function

        ' y(i) = sum over j of h(j) * x(i + offset - j), same length as x (zero outside x).
        Public Function Convolve(x As Double(), h As Double(), offset As Integer) As Double()
            Dim n As Integer = NextPow2(x.Length + h.Length)
            Dim ar As Double() = SpectrumProduct(x, h, n, False)
            Dim y(x.Length - 1) As Double
            For i As Integer = 0 To x.Length - 1
                Dim k As Integer = i + offset
                If k >= 0 AndAlso k < n Then y(i) = ar(k)
            Next
            Return y
        End Function
    End Module

End Namespace
